// Plain stand-in for the DevExpress.XtraBars.Navigation namespace (DevExpress WinForms suite, not
// served): the accordion is a TreeView, one node per visible element; a click on an element's
// node raises the element's Click.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Navigation
{
    public enum ElementStyle { Group, Item }
    public enum AccordionControlViewType { Standard, HamburgerMenu }
    public enum ScrollBarMode { Default, Auto, Touch, Hidden, AutoCollapse }
    public enum HeaderElementType { Image, Text, HeaderControl, ContextButtons }

    public class HeaderElementInfo
    {
        public HeaderElementInfo() { }
        public HeaderElementInfo(HeaderElementType type) { Type = type; }
        public HeaderElementType Type { get; set; }
    }

    public class HeaderElementInfoCollection : Collection<HeaderElementInfo>
    {
        public void AddRange(HeaderElementInfo[] infos) { foreach (var i in infos) Add(i); }
    }

    public class AccordionElementAppearance
    {
        public AppearanceObject Default { get; } = new AppearanceObject();
        public AppearanceObject Hovered { get; } = new AppearanceObject();
        public AppearanceObject Pressed { get; } = new AppearanceObject();
        public AppearanceObject Disabled { get; } = new AppearanceObject();
    }

    public class AccordionControlElementCollection : Collection<AccordionControlElement>
    {
        internal AccordionControl Control;
        internal AccordionControlElement ParentElement;
        public void AddRange(AccordionControlElement[] elements) { foreach (var e in elements) Add(e); }
        protected override void InsertItem(int index, AccordionControlElement item)
        {
            base.InsertItem(index, item);
            item.OwnerElement = ParentElement;
            item.SetControl(Control);
            Control?.Rebuild();
        }
        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            Control?.Rebuild();
        }
        protected override void ClearItems()
        {
            base.ClearItems();
            Control?.Rebuild();
        }
    }

    public class AccordionControlElement : Component
    {
        private string text;
        private bool visible = true, expanded, enabled = true;
        internal AccordionControl Control;
        internal TreeNode Node;

        public AccordionControlElement()
        {
            Elements = new AccordionControlElementCollection { ParentElement = this };
        }
        public AccordionControlElement(ElementStyle style) : this() { Style = style; }

        public AccordionControlElementCollection Elements { get; }
        public HeaderElementInfoCollection HeaderTemplate { get; } = new HeaderElementInfoCollection();
        public AccordionElementAppearance Appearance { get; } = new AccordionElementAppearance();
        public ImageOptions ImageOptions { get; } = new ImageOptions();
        public Image Image { get => ImageOptions.Image; set => ImageOptions.Image = value; }
        public SuperToolTip SuperTip { get; set; }
        public ElementStyle Style { get; set; }
        public string Name { get; set; }
        public object Tag { get; set; }
        public string Hint { get; set; }
        public AccordionControlElement OwnerElement { get; internal set; }
        public AccordionControl AccordionControl => Control;
        public string Text
        {
            get { return text; }
            set { text = value; if (Node != null) Node.Text = value; }
        }
        public bool Visible
        {
            get { return visible; }
            set { if (visible == value) return; visible = value; Control?.Rebuild(); }
        }
        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; if (Node != null) Node.ForeColor = value ? Color.Empty : SystemColors.GrayText; }
        }
        public bool Expanded
        {
            get { return expanded; }
            set
            {
                expanded = value;
                if (Node != null) { if (value) Node.Expand(); else Node.Collapse(); }
            }
        }
        public event EventHandler Click;
        internal void RaiseClick() { if (enabled) Click?.Invoke(this, EventArgs.Empty); }

        internal void SetControl(AccordionControl c)
        {
            Control = c;
            Elements.Control = c;
            foreach (var e in Elements) e.SetControl(c);
        }
    }

    public class AccordionControlSeparator : AccordionControlElement
    {
    }

    public class CustomDrawElementEventArgs : EventArgs
    {
        public CustomDrawElementEventArgs(AccordionControlElement element) { Element = element; }
        public AccordionControlElement Element { get; }
        public bool Handled { get; set; }
        public void DrawContextButtons() { }
        public void DrawImage() { }
        public void DrawText() { }
    }

    public class AccordionControl : TreeView, ISupportInitialize
    {
        private bool initializing;
        public AccordionControl()
        {
            Elements = new AccordionControlElementCollection { Control = this };
            HideSelection = false;
        }
        public AccordionControlElementCollection Elements { get; }
        public AccordionControlViewType ViewType { get; set; }
        public ScrollBarMode ScrollBarMode { get; set; }
        public AccordionElementAppearance Appearance { get; } = new AccordionElementAppearance();
        public bool AllowItemSelection { get; set; }
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        public AccordionOptionsMinimizing OptionsMinimizing { get; } = new AccordionOptionsMinimizing();
        public AccordionControlElement SelectedElement
        {
            get { return SelectedNode?.Tag as AccordionControlElement; }
            set { SelectedNode = value?.Node; }
        }
        public event EventHandler<ElementClickEventArgs> ElementClick;

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Rebuild(); }

        internal void Rebuild()
        {
            if (initializing) return;
            BeginUpdate();
            Nodes.Clear();
            Add(Nodes, Elements);
            EndUpdate();
        }

        private static void Add(TreeNodeCollection nodes, AccordionControlElementCollection elements)
        {
            foreach (var e in elements)
            {
                e.Node = null;
                if (!e.Visible || e is AccordionControlSeparator) continue;
                var n = new TreeNode(e.Text) { Tag = e };
                if (!e.Enabled) n.ForeColor = SystemColors.GrayText;
                e.Node = n;
                nodes.Add(n);
                Add(n.Nodes, e.Elements);
                if (e.Expanded) n.Expand();
            }
        }

        protected override void OnNodeMouseClick(TreeNodeMouseClickEventArgs e)
        {
            base.OnNodeMouseClick(e);
            if (e.Button != MouseButtons.Left) return;
            var el = e.Node?.Tag as AccordionControlElement;
            if (el == null) return;
            ElementClick?.Invoke(this, new ElementClickEventArgs(el));
            el.RaiseClick();
        }
    }

    public enum AccordionControlState { Normal, Minimized }

    public class AccordionOptionsMinimizing
    {
        public AccordionControlState State { get; set; }
    }

    public class ElementClickEventArgs : EventArgs
    {
        public ElementClickEventArgs(AccordionControlElement element) { Element = element; }
        public AccordionControlElement Element { get; }
    }
}
