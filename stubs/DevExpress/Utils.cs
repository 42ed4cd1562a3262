// Plain stand-in for the DevExpress.Utils namespace (DevExpress WinForms suite, not served):
// appearance objects, tooltips and the shared enums. Values hold what the code puts in.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True = 0, False = 1, Default = 2 }
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum VertAlignment { Default, Top, Center, Bottom }
    public enum WordWrap { Default, Wrap, NoWrap }
    public enum Locations { Default, Left, Top, Right, Bottom }

    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
        public VertAlignment VAlignment { get; set; }
        public WordWrap WordWrap { get; set; }
    }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseBorderColor { get; set; }
        public bool UseTextOptions { get; set; }
        public bool UseImage { get; set; }
    }

    /// <summary>Font and colours of a control part; when it belongs to a control, what is set here is shown on it.</summary>
    public class AppearanceObject
    {
        private Font font;
        private Color foreColor = Color.Empty, backColor = Color.Empty;
        internal Control Owner;

        public static Font DefaultFont => Control.DefaultFont;
        public AppearanceObject() { }
        public AppearanceObject(Control owner) { Owner = owner; }

        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();

        public Font Font
        {
            get { return font ?? (Owner != null ? Owner.Font : Control.DefaultFont); }
            set { font = value; Options.UseFont = value != null; if (Owner != null && value != null) Owner.Font = value; }
        }
        public Color ForeColor
        {
            get { return foreColor; }
            set { foreColor = value; Options.UseForeColor = !value.IsEmpty; if (Owner != null && !value.IsEmpty) Owner.ForeColor = value; }
        }
        public Color BackColor
        {
            get { return backColor; }
            set { backColor = value; Options.UseBackColor = !value.IsEmpty; if (Owner != null && !value.IsEmpty) Owner.BackColor = value; }
        }
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public LinearGradientMode GradientMode { get; set; }
        private Image image;
        /// <summary>A tab control's PageClient image is the background image of its pages (a page's own, of that page).</summary>
        public Image Image
        {
            get { return image; }
            set { image = value; if (Owner is DevExpress.XtraTab.XtraTabControl tabs) foreach (Control page in tabs.TabPages) page.BackgroundImage = value; else if (Owner is DevExpress.XtraTab.XtraTabPage) Owner.BackgroundImage = value; }
        }
    }

    /// <summary>Shows tooltips of the controls of a form (a WinForms ToolTip).</summary>
    public class ToolTipController : Component
    {
        private readonly ToolTip tip = new ToolTip();
        public ToolTipController() { }
        public ToolTipController(IContainer container) { container?.Add(this); }
        public ToolTip ToolTip => tip;
        public int InitialDelay { get => tip.InitialDelay; set => tip.InitialDelay = value; }
        public int AutoPopDelay { get => tip.AutoPopDelay; set => tip.AutoPopDelay = value; }
        public bool Active { get => tip.Active; set => tip.Active = value; }
        public void SetToolTip(Control control, string text) { tip.SetToolTip(control, text); }
        /// <summary>Shows the hint of args (its super tooltip's lines, else its text) at a screen point.</summary>
        public void HideHint() { var owner = Form.ActiveForm; if (owner != null) tip.Hide(owner); }
        public void ShowHint(ToolTipControllerShowEventArgs args, Point screenPoint)
        {
            var owner = Form.ActiveForm;
            if (owner == null) return;
            string text = args.SuperTip != null ? args.SuperTip.ToString() : args.ToolTip;
            tip.Show(text ?? "", owner, owner.PointToClient(screenPoint), tip.AutoPopDelay > 0 ? tip.AutoPopDelay : 5000);
        }
        protected override void Dispose(bool disposing) { if (disposing) tip.Dispose(); base.Dispose(disposing); }
    }

    public enum ToolTipType { Default, Standard, SuperTip, Flyout }

    /// <summary>A tooltip of several lines (its items' texts).</summary>
    public class SuperToolTip
    {
        public ToolTipItemCollection Items { get; } = new ToolTipItemCollection();
        public override string ToString() => string.Join(Environment.NewLine, Items.ConvertAll(i => (i as ToolTipItem)?.Text));
    }

    public class ToolTipItemCollection : System.Collections.Generic.List<BaseToolTipItem>
    {
        public ToolTipItem Add(string text) { var i = new ToolTipItem { Text = text }; Add(i); return i; }
    }

    public class ToolTipControllerShowEventArgs : EventArgs
    {
        public ToolTipType ToolTipType { get; set; }
        public SuperToolTip SuperTip { get; set; }
        public string ToolTip { get; set; }
        public string Title { get; set; }
    }

    /// <summary>Trusted assemblies for reading saved layouts; nothing is checked here.</summary>
    public static class DeserializationSettings
    {
        public static void RegisterTrustedAssembly(string assemblyName) { }
    }

    /// <summary>A small window with a caption shown while work goes on.</summary>
    public class WaitDialogForm : Form
    {
        private readonly Label label = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
        public WaitDialogForm() : this("", "") { }
        public WaitDialogForm(string caption) : this(caption, "") { }
        public WaitDialogForm(string caption, string title)
        {
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            StartPosition = FormStartPosition.CenterScreen;
            ShowInTaskbar = false;
            Size = new Size(260, 90);
            Controls.Add(label);
            Text = title;
            label.Text = caption;
        }
        public string Caption { get => label.Text; set => label.Text = value; }
        public void SetCaption(string caption) { label.Text = caption; Refresh(); }
    }

    /// <summary>An item of a super tooltip: its text.</summary>
    public class BaseToolTipItem { }

    public class ToolTipItem : BaseToolTipItem
    {
        public string Text { get; set; }
    }
}
