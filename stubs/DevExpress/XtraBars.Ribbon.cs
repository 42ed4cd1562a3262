// Plain stand-in for the DevExpress.XtraBars.Ribbon namespace (DevExpress WinForms suite, not
// served): the ribbon is a TabControl docked at the top, one tab per page, each tab showing its
// groups' items in a ToolStrip (a click raises the item's ItemClick); galleries hold their items.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraBars.Ribbon.Gallery;

namespace DevExpress.XtraBars.Ribbon
{
    [Flags]
    public enum RibbonItemStyles { Default = 0, Large = 1, SmallWithText = 2, SmallWithoutText = 4, All = 7 }
    public enum RibbonControlStyle { Default, Office2007, Office2010, Office2013, MacOffice, TabletOffice, OfficeUniversal, Office2019 }
    public enum RibbonControlColorScheme { Default, Yellow, Orange, Purple, Green, Blue }
    public enum RibbonQuickAccessToolbarLocation { Default, Above, Below, Hidden }

    public class RibbonControl : TabControl, ISupportInitialize
    {
        private bool initializing;
        public RibbonControl()
        {
            Dock = DockStyle.Top;
            Height = 110;
            Pages = new RibbonPageCollection(this);
            PageCategories = new RibbonPageCategoryCollection(this);
            ExpandCollapseItem = new BarButtonItem();
        }
        public BarItems Items { get; } = new BarItems();
        public RibbonPageCollection Pages { get; }
        public RibbonPageCategoryCollection PageCategories { get; }
        public List<RepositoryItem> RepositoryItems { get; } = new List<RepositoryItem>();
        public BarButtonItem ExpandCollapseItem { get; }
        public int MaxItemId { get; set; }
        public object Controller { get; set; }
        public Control ApplicationButtonDropDownControl { get; set; }
        public RibbonControlStyle RibbonStyle { get; set; }
        public RibbonControlColorScheme ColorScheme { get; set; }
        public RibbonQuickAccessToolbarLocation ToolbarLocation { get; set; }
        public bool ShowApplicationButton { get; set; } = true;
        public RibbonPage SelectedPage
        {
            get { return SelectedTab?.Tag as RibbonPage; }
            set { foreach (TabPage t in TabPages) if (t.Tag == value) SelectedTab = t; }
        }
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Rebuild(); }

        /// <summary>Shows the visible pages (own and of visible categories) as tabs.</summary>
        internal void Rebuild()
        {
            if (initializing) return;
            TabPages.Clear();
            var pages = new List<RibbonPage>(Pages);
            foreach (var c in PageCategories) if (c.Visible) pages.AddRange(c.Pages);
            foreach (var p in pages)
            {
                if (!p.Visible) continue;
                var tab = new TabPage(p.Text) { Tag = p };
                var strip = new ToolStrip { Dock = DockStyle.Fill, GripStyle = ToolStripGripStyle.Hidden };
                foreach (var g in p.Groups)
                {
                    if (!g.Visible) continue;
                    if (strip.Items.Count > 0) strip.Items.Add(new ToolStripSeparator());
                    // Links are shown whatever their Visible and BeginGroup values are in this
                    // stub, unlike DevExpress, which hides invisible links and puts a separator
                    // before a begin-group link.
                    foreach (var link in g.ItemLinks) strip.Items.Add(link.Item.CreateToolStripItem(false));
                }
                tab.Controls.Add(strip);
                TabPages.Add(tab);
            }
        }
    }

    public class RibbonPage : Component
    {
        private string text;
        public RibbonPage() { Groups = new RibbonPageGroupCollection(); }
        public RibbonPage(string text) : this() { Text = text; }
        public RibbonPageGroupCollection Groups { get; }
        internal RibbonControl Ribbon;
        public string Text
        {
            get { return text; }
            set { text = value; Ribbon?.Rebuild(); }
        }
        public string Name { get; set; }
        public bool Visible
        {
            get { return visible; }
            set { visible = value; Ribbon?.Rebuild(); }
        }
        private bool visible = true;
        public object Tag { get; set; }
    }

    public class RibbonPageCollection : Collection<RibbonPage>
    {
        private readonly RibbonControl owner;
        internal RibbonPageCategory Category;
        internal RibbonPageCollection(RibbonControl owner) { this.owner = owner; }
        public RibbonPageCollection() { }
        public void AddRange(RibbonPage[] pages) { foreach (var p in pages) Add(p); }
        protected override void InsertItem(int index, RibbonPage item)
        {
            base.InsertItem(index, item);
            var ribbon = owner ?? Category?.Ribbon;
            item.Ribbon = ribbon;
            ribbon?.Rebuild();
        }
    }

    public class RibbonPageGroup : Component
    {
        public RibbonPageGroup() { ItemLinks = new BarItemLinkCollection(this); }
        public RibbonPageGroup(string text) : this() { Text = text; }
        public BarItemLinkCollection ItemLinks { get; }
        public string Text { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// Setting this, or adding links or groups to a page already on the ribbon, does not
        /// rebuild the tabs in this stub. Only page and category changes, added pages and EndInit
        /// rebuild them, whereas a DevExpress ribbon shows such changes at once.
        /// </summary>
        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
    }

    public class RibbonPageGroupCollection : Collection<RibbonPageGroup>
    {
        public void AddRange(RibbonPageGroup[] groups) { foreach (var g in groups) Add(g); }
    }

    public class RibbonPageCategory : Component
    {
        private bool visible = true;
        private RibbonControl ribbon;
        public RibbonPageCategory() { Pages = new RibbonPageCollection { Category = this }; }
        public RibbonPageCollection Pages { get; }
        internal RibbonControl Ribbon
        {
            get { return ribbon; }
            set { ribbon = value; foreach (var p in Pages) p.Ribbon = value; }
        }
        public string Text { get; set; }
        public string Name { get; set; }
        /// <summary>A contextual category shows its pages only while visible.</summary>
        public bool Visible
        {
            get { return visible; }
            set { visible = value; ribbon?.Rebuild(); }
        }
        public Color Color { get; set; }
        public object Control { get; set; }
    }

    public class RibbonPageCategoryCollection : Collection<RibbonPageCategory>
    {
        private readonly RibbonControl owner;
        internal RibbonPageCategoryCollection(RibbonControl owner) { this.owner = owner; }
        public void AddRange(RibbonPageCategory[] categories) { foreach (var c in categories) Add(c); }
        protected override void InsertItem(int index, RibbonPageCategory item)
        {
            base.InsertItem(index, item);
            item.Ribbon = owner;
            owner?.Rebuild();
        }
    }

    public class GalleryItem
    {
        public GalleryItem() { }
        public GalleryItem(Image image, string caption, string description) { Image = image; Caption = caption; Description = description; }
        public string Caption { get; set; }
        public string Description { get; set; }
        public string Hint { get; set; }
        public Image Image { get; set; }
        public Image HoverImage { get; set; }
        public bool Checked { get; set; }
        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
        public object Value { get; set; }
    }

    public class GalleryItemCollection : Collection<GalleryItem>
    {
        public void AddRange(GalleryItem[] items) { foreach (var i in items) Add(i); }
    }

    public class GalleryItemGroup
    {
        public GalleryItemCollection Items { get; } = new GalleryItemCollection();
        public string Caption { get; set; }
        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
    }

    public class GalleryItemGroupCollection : Collection<GalleryItemGroup>
    {
        public void AddRange(GalleryItemGroup[] groups) { foreach (var g in groups) Add(g); }
    }

    /// <summary>A ribbon item holding a gallery.</summary>
    public class RibbonGalleryBarItem : BarItem
    {
        /// <summary>
        /// The gallery's groups and items are not shown in this stub: the item appears as a plain
        /// button built by BarItem, unlike DevExpress, where the gallery is drawn in the ribbon.
        /// </summary>
        public InRibbonGallery Gallery { get; } = new InRibbonGallery();
        public GalleryDropDown GalleryDropDown { get; set; }
    }

    public class InRibbonGallery : BaseGallery
    {
    }

    /// <summary>A drop-down holding a gallery.</summary>
    public class GalleryDropDown : PopupMenu
    {
        public GalleryDropDown() { }
        public GalleryDropDown(IContainer container) : base(container) { }
        public InDropDownGallery Gallery { get; } = new InDropDownGallery();
    }

    public class InDropDownGallery : StandaloneGallery
    {
    }

    public class BackstageViewClientControl : Panel
    {
    }

    public class BackstageViewControl : Panel, ISupportInitialize
    {
        /// <summary>
        /// In this stub these items are only held and nothing shows them or the backstage view,
        /// unlike DevExpress.
        /// </summary>
        public List<object> Items { get; } = new List<object>();
        public RibbonControl Ribbon { get; set; }
        public object Controller { get; set; }
        public object ColorScheme { get; set; }
        public object SelectedTab { get; set; }
        public int SelectedTabIndex { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class BackstageViewButtonItem : Component
    {
        public string Caption { get; set; }
        public string Name { get; set; }
        public Image Glyph { get; set; }
        /// <summary>
        /// This event is never raised in this stub, unlike DevExpress, where clicking the button
        /// raises it.
        /// </summary>
        public event EventHandler ItemClick;
    }

    public class BackstageViewTabItem : Component
    {
        public string Caption { get; set; }
        public string Name { get; set; }
        public Image Glyph { get; set; }
        public BackstageViewClientControl ContentControl { get; set; }
        public bool Selected { get; set; }
    }
}
