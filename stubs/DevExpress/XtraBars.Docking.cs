// Plain stand-in for the DevExpress.XtraBars.Docking namespace (DevExpress WinForms suite, not
// served): a dock manager holds its panels; a dock panel is a Panel docked in its form.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking
{
    public enum DockingStyle { Float, Top, Bottom, Left, Right, Fill }
    public enum DockVisibility { Visible, Hidden, AutoHide }

    public class DockManager : Component, ISupportInitialize
    {
        public DockManager() { }
        public DockManager(IContainer container) { container?.Add(this); }
        public ContainerControl Form { get; set; }
        public System.Collections.Generic.List<string> TopZIndexControls { get; } = new System.Collections.Generic.List<string>();
        public object MenuManager { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>Raised when the user starts docking a panel.</summary>
        public event DockPanelCancelEventHandler StartDocking;
        protected virtual void OnStartDocking(DockPanelCancelEventArgs e) { StartDocking?.Invoke(this, e); }
    }

    public delegate void DockPanelCancelEventHandler(object sender, DockPanelCancelEventArgs e);

    public class DockPanelCancelEventArgs : CancelEventArgs
    {
        public DockPanelCancelEventArgs(DockPanel panel) { Panel = panel; }
        public DockPanel Panel { get; }
    }

    public class DockPanel : Panel
    {
        private DockingStyle dockStyle;
        private DockVisibility visibility;
        public DockPanel() { }
        public ControlContainer ControlContainer { get; set; }
        public string ID { get; set; }
        public DockingStyle Dock
        {
            get { return dockStyle; }
            set
            {
                dockStyle = value;
                base.Dock = value == DockingStyle.Top ? DockStyle.Top : value == DockingStyle.Bottom ? DockStyle.Bottom
                    : value == DockingStyle.Left ? DockStyle.Left : value == DockingStyle.Right ? DockStyle.Right
                    : value == DockingStyle.Fill ? DockStyle.Fill : DockStyle.None;
            }
        }
        public DockVisibility Visibility
        {
            get { return visibility; }
            set { visibility = value; Visible = value != DockVisibility.Hidden; }
        }
    }

    public class ControlContainer : Panel
    {
    }
}
