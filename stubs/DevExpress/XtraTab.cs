// Plain stand-in for the DevExpress.XtraTab namespace (DevExpress WinForms suite, not served):
// XtraTabControl is a TabControl, XtraTabPage a TabPage.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraTab
{
    public class XtraTabPage : DevExpress.XtraEditors.XtraPanel
    {
        private bool pageVisible = true;
        internal XtraTabControl OwnerTab;
        public XtraTabPage() { Appearance = new PageAppearance(this); }
        public XtraTabPage(string text) : this() { Text = text; }
        public PageAppearance Appearance { get; }
        /// <summary>A hidden page stays in TabPages but leaves the tab strip; shown again, it comes back at its place.</summary>
        public bool PageVisible
        {
            get { return pageVisible; }
            set
            {
                if (pageVisible == value) return;
                pageVisible = value;
                OwnerTab?.TabPages.ShowPage(this);
            }
        }
        public XtraTabControl TabControl => OwnerTab ?? Parent as XtraTabControl;
        public DevExpress.XtraEditors.ImageOptions ImageOptions { get; } = new DevExpress.XtraEditors.ImageOptions();
        public Image Image { get => ImageOptions.Image; set => ImageOptions.Image = value; }
        public string Tooltip { get => ToolTipText; set => ToolTipText = value; }
        public SuperToolTip SuperTip { get; set; }
    }

    public enum TabHeaderLocation { Top, Bottom, Left, Right }

    public class PageAppearance
    {
        internal PageAppearance(Control owner) { Header = new AppearanceObject(); PageClient = new AppearanceObject(owner); }
        public AppearanceObject Header { get; }
        public AppearanceObject HeaderActive { get; } = new AppearanceObject();
        public AppearanceObject PageClient { get; }
    }

    /// <summary>
    /// Here the control is a WinForms TabControl, so the native tab strip draws the headers and
    /// HeaderLocation maps onto Alignment. The DevExpress XtraTabControl is no TabControl: it
    /// paints its own headers by LookAndFeel and the appearances, which this stub only holds.
    /// </summary>
    public class XtraTabControl : TabControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public XtraTabControl() { TabPages = new XtraTabPageCollection(this); AppearancePage = new PageAppearance(this); }
        public new XtraTabPageCollection TabPages { get; }
        public XtraTabPage SelectedTabPage
        {
            get { return SelectedTab as XtraTabPage; }
            set { SelectedTab = value; }
        }
        // The index in TabPages, hidden pages included
        public int SelectedTabPageIndex
        {
            get { return SelectedTabPage == null ? -1 : TabPages.IndexOf(SelectedTabPage); }
            set { SelectedTab = value >= 0 && value < TabPages.Count ? TabPages[value] : null; }
        }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public PageAppearance AppearancePage { get; private set; }
        public TabHeaderLocation HeaderLocation
        {
            get { return Alignment == TabAlignment.Bottom ? TabHeaderLocation.Bottom : Alignment == TabAlignment.Left ? TabHeaderLocation.Left : Alignment == TabAlignment.Right ? TabHeaderLocation.Right : TabHeaderLocation.Top; }
            set { Alignment = value == TabHeaderLocation.Bottom ? TabAlignment.Bottom : value == TabHeaderLocation.Left ? TabAlignment.Left : value == TabHeaderLocation.Right ? TabAlignment.Right : TabAlignment.Top; }
        }
        public event TabPageChangedEventHandler SelectedPageChanged;
        public event TabPageChangingEventHandler SelectedPageChanging;
        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            base.OnSelecting(e);
            var args = new TabPageChangingEventArgs(SelectedTabPage, e.TabPage as XtraTabPage);
            SelectedPageChanging?.Invoke(this, args);
            if (args.Cancel) e.Cancel = true;
        }
        private XtraTabPage lastPage;
        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            var page = SelectedTabPage;
            SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(lastPage, page));
            lastPage = page;
        }
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is XtraTabPage p) { TabPages.Adopt(p); if (p.BackgroundImage == null) p.BackgroundImage = AppearancePage.PageClient.Image; }
        }
    }

    /// <summary>The pages of an XtraTabControl, hidden ones included; the TabControl shows the visible ones in this order.</summary>
    public class XtraTabPageCollection : System.Collections.IEnumerable
    {
        private readonly XtraTabControl owner;
        private readonly System.Collections.Generic.List<XtraTabPage> all = new System.Collections.Generic.List<XtraTabPage>();
        internal XtraTabPageCollection(XtraTabControl owner) { this.owner = owner; }
        private TabControl.TabPageCollection Pages => ((TabControl)owner).TabPages;
        public XtraTabPage this[int index] => all[index];
        public int Count => all.Count;
        public void Add(XtraTabPage page) => Insert(all.Count, page);
        public XtraTabPage Add(string text) { var p = new XtraTabPage(text); Add(p); return p; }
        public void AddRange(XtraTabPage[] pages) { foreach (var p in pages) Add(p); }
        public void Insert(int index, XtraTabPage page)
        {
            all.Remove(page);
            all.Insert(Math.Min(index, all.Count), page);
            page.OwnerTab = owner;
            ShowPage(page);
        }
        public void Remove(XtraTabPage page) { all.Remove(page); Pages.Remove(page); }
        public void RemoveAt(int index) => Remove(all[index]);
        public void Clear() { all.Clear(); Pages.Clear(); }
        public bool Contains(XtraTabPage page) => all.Contains(page);
        public int IndexOf(XtraTabPage page) => all.IndexOf(page);
        public System.Collections.IEnumerator GetEnumerator() => all.ToArray().GetEnumerator();

        /// <summary>Puts the page in the tab strip at its place among the visible pages, or takes it out if hidden.</summary>
        internal void ShowPage(XtraTabPage page)
        {
            if (!all.Contains(page)) return;
            if (!page.PageVisible) { Pages.Remove(page); return; }
            if (Pages.Contains(page)) return;
            int at = 0;
            foreach (var p in all) { if (p == page) break; if (Pages.Contains(p)) at++; }
            Pages.Insert(at, page);
        }

        internal void Adopt(XtraTabPage page)
        {
            if (!all.Contains(page)) { all.Add(page); page.OwnerTab = owner; }
        }
    }

    public delegate void TabPageChangedEventHandler(object sender, TabPageChangedEventArgs e);
    public delegate void TabPageChangingEventHandler(object sender, TabPageChangingEventArgs e);

    public class TabPageChangingEventArgs : TabPageChangedEventArgs
    {
        public TabPageChangingEventArgs(XtraTabPage prevPage, XtraTabPage page) : base(prevPage, page) { }
        public bool Cancel { get; set; }
    }

    public class TabPageChangedEventArgs : EventArgs
    {
        public TabPageChangedEventArgs(XtraTabPage prevPage, XtraTabPage page) { PrevPage = prevPage; Page = page; }
        public XtraTabPage PrevPage { get; }
        public XtraTabPage Page { get; }
    }
}
