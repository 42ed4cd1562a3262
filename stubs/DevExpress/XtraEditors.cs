// Plain stand-in for the DevExpress.XtraEditors namespace (DevExpress WinForms suite, not served):
// each editor derives from the nearest Windows Forms control, so forms show their controls with
// the Designer's texts, sizes and positions; values hold what the code puts in.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    /// <summary>Tooltips given by a control's ToolTip text.</summary>
    internal static class EditorToolTips
    {
        private static ToolTip tip;
        public static void Set(Control c, string text)
        {
            if (tip == null) tip = new ToolTip();
            tip.SetToolTip(c, text);
        }
    }

    /// <summary>Image of a button or item: a bitmap or an SVG image.</summary>
    public class ImageOptions
    {
        internal Action<Image> Changed;
        private Image image;
        public Image Image
        {
            get { return image; }
            set { image = value; Changed?.Invoke(value); }
        }
        public Image LargeImage { get; set; }
        public SvgImage SvgImage { get; set; }
        public Icon Icon { get; set; }
    }

    /// <summary>The options of an XtraMessageBox: text, caption, icon, buttons, closing by itself.</summary>
    public class XtraMessageBoxArgs
    {
        public string Text { get; set; }
        public string Caption { get; set; }
        public System.Drawing.Icon Icon { get; set; }
        public DialogResult[] Buttons { get; set; }
        public int DefaultButtonIndex { get; set; }
        public AutoCloseOptions AutoCloseOptions { get; } = new AutoCloseOptions();
    }

    public class AutoCloseOptions
    {
        public int Delay { get; set; }
        public bool ShowTimerOnDefaultButton { get; set; }
    }

    /// <summary>The message box of the suite: Windows Forms' MessageBox.</summary>
    public static class XtraMessageBox
    {
        public static DialogResult Show(string text) => MessageBox.Show(text);
        public static DialogResult Show(string text, string caption) => MessageBox.Show(text, caption);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) => MessageBox.Show(text, caption, buttons);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(text, caption, buttons, icon);
        public static DialogResult Show(IWin32Window owner, string text) => MessageBox.Show(owner, text);
        public static DialogResult Show(IWin32Window owner, string text, string caption) => MessageBox.Show(owner, text, caption);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons) => MessageBox.Show(owner, text, caption, buttons);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) => MessageBox.Show(owner, text, caption, buttons, icon);

        /// <summary>Shows args; with AutoCloseOptions.Delay the box closes itself after that many ms.</summary>
        public static DialogResult Show(XtraMessageBoxArgs args)
        {
            // Only the count of args.Buttons is used here (two gives Yes/No, three gives
            // Yes/No/Cancel, any other count gives OK), and Icon and DefaultButtonIndex are
            // ignored; the real box shows the very buttons listed and the given icon.
            var buttons = MessageBoxButtons.OK;
            if (args.Buttons != null && args.Buttons.Length == 2) buttons = MessageBoxButtons.YesNo;
            if (args.Buttons != null && args.Buttons.Length == 3) buttons = MessageBoxButtons.YesNoCancel;
            Timer t = null;
            if (args.AutoCloseOptions.Delay > 0)
            {
                t = new Timer { Interval = args.AutoCloseOptions.Delay };
                t.Tick += (s, e) =>
                {
                    t.Stop();
                    for (int i = Application.OpenForms.Count - 1; i >= 0; i--)
                        if (Application.OpenForms[i].Modal) { Application.OpenForms[i].Close(); break; }
                };
                t.Start();
            }
            try { return MessageBox.Show(args.Text, args.Caption, buttons); }
            finally { t?.Dispose(); }
        }
    }

    public class XtraForm : Form
    {
        public XtraForm()
        {
            Appearance = new AppearanceObject(this);
        }
        public AppearanceObject Appearance { get; }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public FormIconOptions IconOptions => iconOptions ?? (iconOptions = new FormIconOptions(this));
        private FormIconOptions iconOptions;
    }

    public class FormIconOptions
    {
        private readonly Form owner;
        internal FormIconOptions(Form owner) { this.owner = owner; }
        public Icon Icon
        {
            get { return owner.Icon; }
            set { owner.Icon = value; }
        }
        public Image Image { get; set; }
        public SvgImage SvgImage { get; set; }
        public bool ShowIcon
        {
            get { return owner.ShowIcon; }
            set { owner.ShowIcon = value; }
        }
    }

    public class SimpleButton : Button
    {
        public SimpleButton()
        {
            Appearance = new AppearanceObject(this);
            ImageOptions = new ImageOptions
            {
                Changed = img =>
                {
                    base.Image = img;
                    ImageAlign = ContentAlignment.MiddleLeft;
                    TextImageRelation = img != null ? TextImageRelation.ImageBeforeText : TextImageRelation.Overlay;
                }
            };
        }
        public AppearanceObject Appearance { get; }
        public AppearanceObject AppearanceHovered { get; } = new AppearanceObject();
        public ImageOptions ImageOptions { get; }
        public new Image Image
        {
            get { return ImageOptions.Image; }
            set { ImageOptions.Image = value; }
        }
        public BorderStyles ButtonStyle { get; set; }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        private string toolTip;
        public string ToolTip
        {
            get { return toolTip; }
            set { toolTip = value; EditorToolTips.Set(this, value); }
        }
    }

    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }

    public class LabelControl : Label
    {
        private LabelAutoSizeMode autoSizeMode;
        public LabelControl() { Appearance = new AppearanceObject(this); AutoSize = true; }
        public AppearanceObject Appearance { get; }
        public LabelAutoSizeMode AutoSizeMode
        {
            get { return autoSizeMode; }
            set { autoSizeMode = value; AutoSize = value != LabelAutoSizeMode.None; }
        }
    }

    /// <summary>Settings of the suite for every form of the program.</summary>
    public static class WindowsFormsSettings
    {
        /// <summary>
        /// Held only; nothing in this stub reads it, while the real setting lays out the suite's
        /// forms right to left.
        /// </summary>
        public static DefaultBoolean RightToLeft { get; set; } = DefaultBoolean.Default;
        public static DefaultBoolean RightToLeftLayout { get; set; } = DefaultBoolean.Default;
    }

    public class HyperlinkLabelControl : LinkLabel
    {
        public HyperlinkLabelControl() { Appearance = new AppearanceObject(this); AutoSize = true; }
        public AppearanceObject Appearance { get; }
        private string toolTip;
        public string ToolTip
        {
            get { return toolTip; }
            set { toolTip = value; EditorToolTips.Set(this, value); }
        }
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        private BorderStyles borderStyle;
        public PanelControl() { Appearance = new AppearanceObject(this); }
        public AppearanceObject Appearance { get; }
        /// <summary>NoBorder: no border; Style3D: a sunken border; any other: a single line.</summary>
        public new BorderStyles BorderStyle
        {
            get { return borderStyle; }
            set
            {
                borderStyle = value;
                base.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None
                    : value == BorderStyles.Style3D ? System.Windows.Forms.BorderStyle.Fixed3D : System.Windows.Forms.BorderStyle.FixedSingle;
            }
        }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }

    public class GroupControl : GroupBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public GroupControl() { AppearanceCaption = new AppearanceObject(this); Appearance = new AppearanceObject(this); }
        public AppearanceObject Appearance { get; }
        public AppearanceObject AppearanceCaption { get; }
        /// <summary>
        /// Held only; the group box keeps its caption, whereas the real control hides it when this
        /// is false.
        /// </summary>
        public bool ShowCaption { get; set; } = true;
    }

    /// <summary>The base of the text editors (a TextBox).</summary>
    public class BaseEdit : TextBox
    {
    }

    public class TextEdit : BaseEdit
    {
        private RepositoryItemTextEdit properties;
        public TextEdit() { properties = CreateProperties(); properties.Attach(this); }
        internal virtual RepositoryItemTextEdit CreateProperties() => new RepositoryItemTextEdit();
        public RepositoryItemTextEdit Properties => properties;
        public virtual object EditValue
        {
            // Always the text here, so a number or date put in comes back as a string; the real
            // editor returns the object it was given.
            get { return Text; }
            set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); }
        }
        public object MenuManager { get; set; }
        private string toolTip;
        public string ToolTip
        {
            get { return toolTip; }
            set { toolTip = value; EditorToolTips.Set(this, value); }
        }
        public event EventHandler EditValueChanged;
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class ButtonEdit : TextEdit
    {
        internal override RepositoryItemTextEdit CreateProperties() => new RepositoryItemButtonEdit();
        public new RepositoryItemButtonEdit Properties => (RepositoryItemButtonEdit)base.Properties;
    }

    public class MemoEdit : TextEdit
    {
        public MemoEdit() { Multiline = true; ScrollBars = ScrollBars.Vertical; }
        internal override RepositoryItemTextEdit CreateProperties() => new RepositoryItemMemoEdit();
        public new RepositoryItemMemoEdit Properties => (RepositoryItemMemoEdit)base.Properties;
    }

    public class ComboBoxEdit : ComboBox
    {
        private readonly RepositoryItemComboBox properties;
        public ComboBoxEdit() { properties = CreateProperties(); properties.Attach(this); }
        internal virtual RepositoryItemComboBox CreateProperties() => new RepositoryItemComboBox();
        public RepositoryItemComboBox Properties => properties;
        public virtual object EditValue
        {
            get { return SelectedItem ?? (object)Text; }
            set
            {
                if (value == null || value is DBNull) { SelectedIndex = -1; Text = ""; return; }
                int i = Items.IndexOf(value);
                if (i >= 0) SelectedIndex = i; else Text = Convert.ToString(value);
            }
        }
        public object MenuManager { get; set; }
        public event EventHandler EditValueChanged;
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class CheckedComboBoxEdit : ComboBox
    {
        private readonly RepositoryItemCheckedComboBoxEdit properties = new RepositoryItemCheckedComboBoxEdit();
        public CheckedComboBoxEdit() { properties.Attach(this); }
        public RepositoryItemCheckedComboBoxEdit Properties => properties;
        public object EditValue
        {
            get { return Text; }
            // Sets only the text here, and items are checked by SetEditValue, whereas the real
            // editor checks the items named in a new edit value itself.
            set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); }
        }
        public object MenuManager { get; set; }
        /// <summary>Sets the edit value and checks the items whose values it lists (SeparatorChar between them).</summary>
        public void SetEditValue(object value)
        {
            EditValue = value;
            var parts = new System.Collections.Generic.HashSet<string>();
            foreach (var p in Convert.ToString(value ?? "").Split(properties.SeparatorChar)) parts.Add(p.Trim());
            foreach (var item in properties.Items)
                item.CheckState = parts.Contains(Convert.ToString(item.Value).Trim()) ? CheckState.Checked : CheckState.Unchecked;
        }
        /// <summary>Checks every item; the edit value lists them all.</summary>
        public void CheckAll()
        {
            var values = new System.Collections.Generic.List<string>();
            foreach (var item in properties.Items) { item.CheckState = CheckState.Checked; values.Add(Convert.ToString(item.Value)); }
            EditValue = string.Join(properties.SeparatorChar + " ", values);
        }
        public event EventHandler EditValueChanged;
        /// <summary>The popup of checked items; the stand-in drops down a plain list and raises none.</summary>
        public event EventHandler Popup;
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    /// <summary>A lookup editor: a combo box of the values the code gives it.</summary>
    public class LookUpEdit : ComboBoxEdit
    {
        internal override RepositoryItemComboBox CreateProperties() => new RepositoryItemLookUpEdit();
        public new RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)base.Properties;
    }

    public class CheckEdit : CheckBox
    {
        private readonly RepositoryItemCheckEdit properties;
        public CheckEdit() { properties = CreateProperties(); properties.Attach(this); }
        internal virtual RepositoryItemCheckEdit CreateProperties() => new RepositoryItemCheckEdit();
        public RepositoryItemCheckEdit Properties => properties;
        public object EditValue
        {
            get { return Checked; }
            set { Checked = value != null && !(value is DBNull) && Convert.ToBoolean(value); }
        }
        public event EventHandler EditValueChanged;
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class ToggleSwitch : CheckEdit
    {
        internal override RepositoryItemCheckEdit CreateProperties() => new RepositoryItemToggleSwitch();
        public new RepositoryItemToggleSwitch Properties => (RepositoryItemToggleSwitch)base.Properties;
        public bool IsOn
        {
            get { return Checked; }
            set { Checked = value; }
        }
        public event EventHandler Toggled;
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            var p = Properties;
            if (p != null && (p.OnText != null || p.OffText != null)) Text = Checked ? p.OnText : p.OffText;
            Toggled?.Invoke(this, e);
        }
    }

    public class SpinEdit : NumericUpDown
    {
        private readonly RepositoryItemSpinEdit properties = new RepositoryItemSpinEdit();
        public SpinEdit() { properties.Attach(this); }
        public RepositoryItemSpinEdit Properties => properties;
        public object EditValue
        {
            get { return Value; }
            set
            {
                decimal d = value == null || value is DBNull ? 0m : Convert.ToDecimal(value);
                // a float spin shows the decimals of the value it is given
                if (properties.IsFloatValue) DecimalPlaces = Math.Max(DecimalPlaces, Math.Min(4, (decimal.GetBits(d)[3] >> 16) & 0xFF));
                Value = d;
            }
        }
        public object MenuManager { get; set; }
        public event EventHandler EditValueChanged;
        protected override void OnValueChanged(EventArgs e)
        {
            base.OnValueChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class DateEdit : DateTimePicker
    {
        private readonly RepositoryItemDateEdit properties = new RepositoryItemDateEdit();
        public DateEdit() { properties.Attach(this); }
        public RepositoryItemDateEdit Properties => properties;
        private bool hasValue;
        /// <summary>Nothing until a date is given (by the code or the user), then the date shown.</summary>
        public object EditValue
        {
            get { return hasValue ? (object)Value : null; }
            set
            {
                // Clearing only drops the value: the picker still shows its last date, while the
                // real DateEdit shows an empty box.
                if (value == null || value is DBNull) { hasValue = false; EditValueChanged?.Invoke(this, EventArgs.Empty); return; }
                Value = Convert.ToDateTime(value);
                hasValue = true;
            }
        }
        public DateTime DateTime
        {
            get { return Value; }
            set { Value = value; }
        }
        public object MenuManager { get; set; }
        public event EventHandler EditValueChanged;
        protected override void OnValueChanged(EventArgs e)
        {
            base.OnValueChanged(e);
            hasValue = true;
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class TrackBarControl : TrackBar
    {
        private readonly RepositoryItemTrackBar properties = new RepositoryItemTrackBar();
        public TrackBarControl() { properties.Attach(this); }
        public RepositoryItemTrackBar Properties => properties;
        public object EditValue
        {
            get { return Value; }
            set { Value = value == null || value is DBNull ? 0 : Convert.ToInt32(value); }
        }
        public event EventHandler EditValueChanged;
        protected override void OnValueChanged(EventArgs e)
        {
            base.OnValueChanged(e);
            EditValueChanged?.Invoke(this, e);
        }
    }

    public class PictureEdit : PictureBox
    {
        public PictureEdit() { BorderStyle = BorderStyle.FixedSingle; Properties.Attach(this); }
        public RepositoryItemPictureEdit Properties { get; } = new RepositoryItemPictureEdit();
        /// <summary>The right button opens the context menu; only the left one clicks.</summary>
        protected override void OnClick(EventArgs e)
        {
            if (e is MouseEventArgs m && m.Button != MouseButtons.Left) return;
            base.OnClick(e);
        }
    }

    /// <summary>A scrollable panel of the suite; the tab page derives from it, so here it is a TabPage.</summary>
    public class XtraScrollableControl : TabPage
    {
    }

    public class XtraPanel : XtraScrollableControl
    {
    }

    /// <summary>The panel a popup editor shows its content in.</summary>
    public class PopupContainerControl : Panel
    {
    }

    /// <summary>The base of the list boxes (a ListBox).</summary>
    public class BaseListBoxControl : ListBox
    {
    }

    /// <summary>A list box whose items carry a check state.</summary>
    public class CheckedListBoxControl : BaseListBoxControl
    {
        /// <summary>
        /// Kept apart from the ListBox's own Items, so nothing added here is drawn; the real
        /// control lists these items with check boxes.
        /// </summary>
        public new DevExpress.XtraEditors.Controls.CheckedListBoxItemCollection Items { get; } = new DevExpress.XtraEditors.Controls.CheckedListBoxItemCollection();
        public System.Collections.Generic.List<int> CheckedIndices
        {
            get
            {
                var l = new System.Collections.Generic.List<int>();
                for (int i = 0; i < Items.Count; i++) if (Items[i].CheckState == CheckState.Checked) l.Add(i);
                return l;
            }
        }
        public event DevExpress.XtraEditors.Controls.ItemCheckEventHandler ItemCheck;
        /// <summary>Sets the check state of item index and raises ItemCheck.</summary>
        public void SetItemCheckState(int index, CheckState state)
        {
            Items[index].CheckState = state;
            ItemCheck?.Invoke(this, new DevExpress.XtraEditors.Controls.ItemCheckEventArgs(index, state));
        }
    }

    public class ListBoxControl : BaseListBoxControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public ListBoxControl() { Appearance = new AppearanceObject(this); }
        public AppearanceObject Appearance { get; }
    }

    /// <summary>A side of a SplitContainerControl: a Panel filling the SplitContainer's panel.</summary>
    public class SplitGroupPanel : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum SplitPanelVisibility { Both, Panel1, Panel2 }

    public class SplitContainerControl : SplitContainer
    {
        public SplitContainerControl()
        {
            Panel1 = new SplitGroupPanel { Dock = DockStyle.Fill };
            Panel2 = new SplitGroupPanel { Dock = DockStyle.Fill };
            base.Panel1.Controls.Add(Panel1);
            base.Panel2.Controls.Add(Panel2);
        }
        public new SplitGroupPanel Panel1 { get; }
        public new SplitGroupPanel Panel2 { get; }
        private SplitPanelVisibility panelVisibility = SplitPanelVisibility.Both;
        /// <summary>Which panels show: the hidden one is collapsed.</summary>
        public SplitPanelVisibility PanelVisibility
        {
            get { return panelVisibility; }
            set
            {
                panelVisibility = value;
                Panel1Collapsed = value == SplitPanelVisibility.Panel2;
                Panel2Collapsed = value == SplitPanelVisibility.Panel1;
            }
        }
        public int SplitterPosition
        {
            get { return SplitterDistance; }
            set { if (value > 0) SplitterDistance = value; }
        }
        public bool Horizontal
        {
            get { return Orientation == Orientation.Vertical; }
            set { Orientation = value ? Orientation.Vertical : Orientation.Horizontal; }
        }
    }
}
