// Plain stand-in for the DevExpress.XtraBars.FluentDesignSystem namespace (DevExpress WinForms
// suite, not served): a FluentDesignForm is an XtraForm whose navigation control is docked left.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.FluentDesignSystem
{
    public class FluentDesignForm : XtraForm
    {
        private Control navigationControl;
        public FluentDesignFormControl FluentDesignFormControl { get; set; }
        public Control NavigationControl
        {
            get { return navigationControl; }
            set { navigationControl = value; if (value != null && value.Dock == DockStyle.None) value.Dock = DockStyle.Left; }
        }
    }

    /// <summary>The title bar strip of a FluentDesignForm: a Panel docked at the top.</summary>
    public class FluentDesignFormControl : Panel, ISupportInitialize
    {
        public FluentDesignFormControl() { Dock = DockStyle.Top; Height = 31; }
        public FluentDesignForm FluentDesignForm { get; set; }
        public object Manager { get; set; }
        public BarItems Items { get; } = new BarItems();
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class FluentFormDefaultManager : BarManager
    {
        public FluentFormDefaultManager() { }
        public FluentFormDefaultManager(IContainer container) : base(container) { }
    }
}
