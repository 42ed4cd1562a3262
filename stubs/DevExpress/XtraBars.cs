// Plain stand-in for the DevExpress.XtraBars namespace (DevExpress WinForms suite, not served):
// bar managers, bars and bar items. Items are components that hold what the code sets; a bar is
// shown as a ToolStrip in its dock control (sub-items as drop-downs), and a click on a shown item
// raises the item's ItemClick. Popup menus hold their links.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.XtraBars
{
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
    public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }

    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
        public BarItem Item { get; }
        public BarItemLink Link { get; }
    }

    public class BarItem : Component
    {
        private string caption;
        private bool enabled = true;
        private BarItemVisibility visibility;
        internal readonly List<ToolStripItem> Shown = new List<ToolStripItem>();

        public BarItem() { }
        public string Caption
        {
            get { return caption; }
            set { caption = value; foreach (var t in Shown) t.Text = value; }
        }
        public int Id { get; set; }
        public string Name { get; set; }
        public string Hint { get; set; }
        public object Tag { get; set; }
        public BarManager Manager { get; set; }
        public ImageOptions ImageOptions { get; } = new ImageOptions();
        public Image Glyph
        {
            get { return ImageOptions.Image; }
            set { ImageOptions.Image = value; }
        }
        public Image LargeGlyph
        {
            get { return ImageOptions.LargeImage; }
            set { ImageOptions.LargeImage = value; }
        }
        public BarItemPaintStyle PaintStyle { get; set; }
        public BarItemLinkAlignment Alignment { get; set; }
        public RibbonItemStyles RibbonStyle { get; set; }
        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; foreach (var t in Shown) t.Enabled = value; }
        }
        public BarItemVisibility Visibility
        {
            get { return visibility; }
            // Only Never hides the shown items here, so OnlyInCustomizing items still appear at
            // runtime, unlike DevExpress, which hides them outside customization.
            set { visibility = value; foreach (var t in Shown) t.Visible = value != BarItemVisibility.Never; }
        }
        public event ItemClickEventHandler ItemClick;
        protected internal virtual void OnClick(BarItemLink link) { ItemClick?.Invoke(this, new ItemClickEventArgs(this, link)); }

        /// <summary>A Windows Forms item showing this bar item (in a ToolStrip or a menu).</summary>
        internal virtual ToolStripItem CreateToolStripItem(bool inMenu)
        {
            ToolStripItem t = inMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
            Fill(t);
            // A click passes a null link, so e.Link is always null in this stub, unlike
            // DevExpress, which passes the link that was clicked.
            t.Click += (s, e) => OnClick(null);
            return t;
        }
        internal void Fill(ToolStripItem t)
        {
            t.Text = caption;
            t.Image = ImageOptions.Image;
            t.ToolTipText = Hint;
            t.Enabled = enabled;
            t.Visible = visibility != BarItemVisibility.Never;
            Shown.Add(t);
        }
    }

    public class BarButtonItem : BarItem
    {
        public BarButtonItem() { }
        public BarButtonItem(BarManager manager, string caption) { Manager = manager; Caption = caption; manager?.Items.Add(this); }
        public BarButtonStyle ButtonStyle { get; set; }
        public Control DropDownControl { get; set; }
    }

    /// <summary>
    /// Clicking a shown check item raises ItemClick but does not toggle Checked in this stub,
    /// unlike DevExpress, where a click flips Checked and raises CheckedChanged.
    /// </summary>
    public class BarCheckItem : BarItem
    {
        private bool isChecked;
        public bool Checked
        {
            get { return isChecked; }
            set { if (isChecked == value) return; isChecked = value; CheckedChanged?.Invoke(this, new ItemClickEventArgs(this, null)); }
        }
        public event ItemClickEventHandler CheckedChanged;
    }

    public class BarStaticItem : BarItem
    {
        internal override ToolStripItem CreateToolStripItem(bool inMenu)
        {
            var t = new ToolStripLabel();
            Fill(t);
            return t;
        }
    }

    /// <summary>
    /// In this stub the item is shown as a plain button with no editor, and Edit and EditWidth are
    /// only stored, unlike DevExpress, which shows an in-place editor built from Edit.
    /// </summary>
    public class BarEditItem : BarItem
    {
        private object editValue;
        public RepositoryItem Edit { get; set; }
        public int EditWidth { get; set; }
        public object EditValue
        {
            get { return editValue; }
            set { editValue = value; EditValueChanged?.Invoke(this, EventArgs.Empty); }
        }
        public event EventHandler EditValueChanged;
    }

    public class BarSubItem : BarItem
    {
        public BarSubItem() { ItemLinks = new BarItemLinkCollection(this); }
        public BarItemLinkCollection ItemLinks { get; }
        public LinksInfo LinksPersistInfo => ItemLinks.PersistInfo;
        internal override ToolStripItem CreateToolStripItem(bool inMenu)
        {
            ToolStripDropDownItem t = inMenu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
            Fill(t);
            foreach (var link in ItemLinks) t.DropDownItems.Add(link.Item.CreateToolStripItem(true));
            return t;
        }
    }

    public class BarDockingMenuItem : BarSubItem { }
    public class SkinBarSubItem : BarSubItem { }
    public class SkinDropDownButtonItem : BarButtonItem { }
    public class SkinPaletteDropDownButtonItem : BarButtonItem { }

    /// <summary>A link of an item in a bar, menu or page group.</summary>
    public class BarItemLink
    {
        public BarItemLink(BarItem item) { Item = item; }
        public BarItem Item { get; }
        /// <summary>A separator comes before this link.</summary>
        public bool BeginGroup { get; set; }
        public string Caption => Item.Caption;
        /// <summary>
        /// This value is ignored wherever links are shown in this stub, so an invisible link still
        /// appears, unlike DevExpress, which hides it.
        /// </summary>
        public bool Visible { get; set; } = true;
    }

    /// <summary>Saved link of an item as the Designer writes it (item, begin-group flag).</summary>
    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item) { Item = item; }
        public BarItem Item { get; }
    }

    public class LinksInfo : Collection<LinkPersistInfo>
    {
        private readonly BarItemLinkCollection links;
        internal LinksInfo(BarItemLinkCollection links) { this.links = links; }
        public void AddRange(LinkPersistInfo[] infos) { foreach (var i in infos) Add(i); }
        /// <summary>
        /// The new link always gets BeginGroup false in this stub, unlike DevExpress, whose persist
        /// info carries the begin-group flag into the link.
        /// </summary>
        protected override void InsertItem(int index, LinkPersistInfo item)
        {
            base.InsertItem(index, item);
            links.Add(item.Item);
        }
    }

    public class BarItemLinkCollection : Collection<BarItemLink>
    {
        internal readonly object Owner;
        internal LinksInfo PersistInfo;
        public BarItemLinkCollection(object owner) { Owner = owner; PersistInfo = new LinksInfo(this); }
        public BarItemLink Add(BarItem item) => Add(item, false);
        public BarItemLink Add(BarItem item, bool beginGroup)
        {
            var link = new BarItemLink(item) { BeginGroup = beginGroup };
            Add(link);
            return link;
        }
        public void AddRange(BarItem[] items) { foreach (var i in items) Add(i); }
    }

    public class BarItems : Collection<BarItem>
    {
        public void AddRange(BarItem[] items) { foreach (var i in items) Add(i); }
    }

    public class Bar
    {
        public Bar() { ItemLinks = new BarItemLinkCollection(this); }
        public Bar(BarManager manager, string name) : this() { Manager = manager; BarName = name; Text = name; manager?.Bars.Add(this); }
        public BarManager Manager { get; set; }
        public string BarName { get; set; }
        public string Text { get; set; }
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
        public bool Visible { get; set; } = true;
        public BarItemLinkCollection ItemLinks { get; }
        public LinksInfo LinksPersistInfo => ItemLinks.PersistInfo;
    }

    public class Bars : Collection<Bar>
    {
        public void AddRange(Bar[] bars) { foreach (var b in bars) Add(b); }
    }

    /// <summary>The strip at one side of a form that shows the bars docked there.</summary>
    public class BarDockControl : Panel
    {
        public BarDockControl() { }
        public BarManager Manager { get; set; }
        internal void ShowBars(IEnumerable<Bar> bars, BarDockStyle side)
        {
            foreach (var bar in bars)
            {
                if (!bar.Visible || bar.DockStyle != side) continue;
                var strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, Text = bar.Text };
                foreach (var link in bar.ItemLinks)
                {
                    if (link.BeginGroup && strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                    strip.Items.Add(link.Item.CreateToolStripItem(false));
                }
                Controls.Add(strip);
                if (Dock == DockStyle.Top || Dock == DockStyle.Bottom) Height = Math.Max(Height, strip.Height * Controls.Count);
            }
        }
    }

    public class BarManager : Component, ISupportInitialize
    {
        public BarManager() { }
        public BarManager(IContainer container) { container?.Add(this); }
        public Bars Bars { get; } = new Bars();
        public BarItems Items { get; } = new BarItems();
        public List<BarDockControl> DockControls { get; } = new List<BarDockControl>();
        public Control Form { get; set; }
        public int MaxItemId { get; set; }
        public Bar MainMenu { get; set; }
        public Bar StatusBar { get; set; }
        public object DockManager { get; set; }
        public object Images { get; set; }
        public object LargeImages { get; set; }
        public void BeginInit() { }
        /// <summary>Shows each bar in the dock control at its side.</summary>
        public void EndInit()
        {
            // In this stub bars are shown only here, once, and only in dock controls already
            // listed. Bars or dock controls added later, and Standalone bars, never appear, unlike
            // DevExpress.
            foreach (var dc in DockControls)
            {
                var side = dc.Dock == DockStyle.Top ? BarDockStyle.Top : dc.Dock == DockStyle.Bottom ? BarDockStyle.Bottom
                    : dc.Dock == DockStyle.Left ? BarDockStyle.Left : dc.Dock == DockStyle.Right ? BarDockStyle.Right : BarDockStyle.None;
                dc.ShowBars(Bars, side);
            }
        }
    }

    /// <summary>A popup menu of bar items (holds its links).</summary>
    public class PopupMenu : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public PopupMenu() { ItemLinks = new BarItemLinkCollection(this); }
        public PopupMenu(IContainer container) : this() { container?.Add(this); }
        public PopupMenu(BarManager manager) : this() { Manager = manager; }
        public BarItemLinkCollection ItemLinks { get; }
        public LinksInfo LinksPersistInfo => ItemLinks.PersistInfo;
        public BarManager Manager { get; set; }
        public RibbonControl Ribbon { get; set; }
        public string Name { get; set; }
    }
}
