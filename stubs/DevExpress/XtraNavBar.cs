// Plain stand-in for the DevExpress.XtraNavBar namespace (DevExpress WinForms suite, not served):
// the navigation bar is a TreeView, one node per visible group and one child per item link; a
// click on a link's node raises the item's LinkClicked, a drag of it drags the link.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraNavBar
{
    public class NavBarImageOptions
    {
        public Image SmallImage { get; set; }
        public Image LargeImage { get; set; }
    }

    public delegate void NavBarLinkEventHandler(object sender, NavBarLinkEventArgs e);

    public class NavBarLinkEventArgs : EventArgs
    {
        public NavBarLinkEventArgs(NavBarItemLink link) { Link = link; }
        public NavBarItemLink Link { get; }
    }

    public class NavElement : Component
    {
        private string caption;
        internal NavBarControl Owner;
        public string Caption
        {
            get { return caption; }
            set { caption = value; Owner?.Rebuild(); }
        }
        public string Name { get; set; }
        /// <summary>
        /// Hint and ImageOptions are only stored, and nodes are built from captions alone, whereas
        /// the suite shows hints as tooltips and the images beside captions.
        /// </summary>
        public string Hint { get; set; }
        public object Tag { get; set; }
        /// <summary>
        /// Changing Visible after the bar is built does not rebuild its nodes here, while the
        /// suite's nav bar hides or shows the element at once.
        /// </summary>
        public bool Visible { get; set; } = true;
        public NavBarImageOptions ImageOptions { get; } = new NavBarImageOptions();
    }

    public class NavBarItem : NavElement
    {
        public NavBarItem() { }
        public NavBarItem(string caption) { Caption = caption; }
        public bool Enabled { get; set; } = true;
        public event NavBarLinkEventHandler LinkClicked;
        internal void RaiseLinkClicked(NavBarItemLink link) { if (Enabled) LinkClicked?.Invoke(this, new NavBarLinkEventArgs(link)); }
    }

    public class NavBarItemLink
    {
        public NavBarItemLink(NavBarItem item) { Item = item; }
        public NavBarItem Item { get; }
        public string Caption => Item.Caption;
        public string ItemName => Item.Name;
        public NavBarGroup Group { get; internal set; }
    }

    public class NavLinkCollection : Collection<NavBarItemLink>
    {
        internal NavBarGroup Group;
        public void AddRange(NavBarItemLink[] links) { foreach (var l in links) Add(l); }
        public NavBarItemLink Add(NavBarItem item) { var l = new NavBarItemLink(item); Add(l); return l; }
        protected override void InsertItem(int index, NavBarItemLink item)
        {
            base.InsertItem(index, item);
            item.Group = Group;
            Group?.Owner?.Rebuild();
        }
    }

    public class NavBarGroup : NavElement
    {
        private bool expanded;
        public NavBarGroup() { ItemLinks = new NavLinkCollection { Group = this }; }
        public NavBarGroup(string caption) : this() { Caption = caption; }
        public NavLinkCollection ItemLinks { get; }
        /// <summary>
        /// Expanding or collapsing a node with the mouse does not write back to Expanded here,
        /// unlike the suite's nav bar.
        /// </summary>
        public bool Expanded
        {
            get { return expanded; }
            set { expanded = value; Owner?.Rebuild(); }
        }
    }

    public class NavGroupCollection : Collection<NavBarGroup>
    {
        private readonly NavBarControl owner;
        internal NavGroupCollection(NavBarControl owner) { this.owner = owner; }
        public void AddRange(NavBarGroup[] groups) { foreach (var g in groups) Add(g); }
        protected override void InsertItem(int index, NavBarGroup item)
        {
            base.InsertItem(index, item);
            item.Owner = owner;
            owner.Rebuild();
        }
    }

    public class NavItemCollection : Collection<NavBarItem>
    {
        private readonly NavBarControl owner;
        internal NavItemCollection(NavBarControl owner) { this.owner = owner; }
        public void AddRange(NavBarItem[] items) { foreach (var i in items) Add(i); }
        /// <summary>Adds a new item and gives it back.</summary>
        public NavBarItem Add() { var i = new NavBarItem(); Add(i); return i; }
        protected override void InsertItem(int index, NavBarItem item)
        {
            base.InsertItem(index, item);
            item.Owner = owner;
        }
    }

    public class OptionsNavPane
    {
        public int ExpandedWidth { get; set; }
    }

    public class NavBarControl : TreeView, ISupportInitialize
    {
        private bool initializing;
        public NavBarControl()
        {
            Groups = new NavGroupCollection(this);
            Items = new NavItemCollection(this);
        }
        public NavGroupCollection Groups { get; }
        public NavItemCollection Items { get; }
        /// <summary>
        /// ActiveGroup, OptionsNavPane and LookAndFeel are only stored here and change nothing on
        /// screen, where the suite applies them.
        /// </summary>
        public NavBarGroup ActiveGroup { get; set; }
        public OptionsNavPane OptionsNavPane { get; } = new OptionsNavPane();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public event NavBarLinkEventHandler LinkClicked;
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Rebuild(); }

        internal void Rebuild()
        {
            if (initializing) return;
            BeginUpdate();
            Nodes.Clear();
            foreach (var g in Groups)
            {
                if (!g.Visible) continue;
                var gn = new TreeNode(g.Caption) { Tag = g };
                foreach (var l in g.ItemLinks)
                    if (l.Item.Visible) gn.Nodes.Add(new TreeNode(l.Item.Caption) { Tag = l });
                Nodes.Add(gn);
                if (g.Expanded) gn.Expand();
            }
            EndUpdate();
        }

        protected override void OnNodeMouseClick(TreeNodeMouseClickEventArgs e)
        {
            base.OnNodeMouseClick(e);
            if (e.Node?.Tag is NavBarItemLink link)
            {
                LinkClicked?.Invoke(this, new NavBarLinkEventArgs(link));
                link.Item.RaiseLinkClicked(link);
            }
        }

        // Dragging an enabled item's node drags its link, as the suite's nav bar does.
        protected override void OnItemDrag(ItemDragEventArgs e)
        {
            base.OnItemDrag(e);
            if ((e.Item as TreeNode)?.Tag is NavBarItemLink link && link.Item.Enabled)
                DoDragDrop(link, DragDropEffects.Copy | DragDropEffects.Move);
        }
    }
}
