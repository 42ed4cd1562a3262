// Plain stand-in for the DevExpress.DashboardWin.Native namespace (DevExpress WinForms suite, not
// served): the dashboard bar controller's glyph sizes, held as set.
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.DashboardWin.Native
{
    /// <summary>The Windows Forms control that shows a dashboard item.</summary>
    public interface IUnderlyingControlProvider
    {
        System.Windows.Forms.Control GetUnderlyingControl(DevExpress.DashboardCommon.DashboardItem item);
    }

    public class PropertiesBarSettings
    {
        public Size DefaultGlyphSize { get; set; }
        public Size DefaultLargeGlyphSize { get; set; }
    }

    public class DashboardBarAndDockingController : Component, ISupportInitialize
    {
        public DashboardBarAndDockingController() { }
        public DashboardBarAndDockingController(IContainer container) { container?.Add(this); }
        public PropertiesBarSettings PropertiesBar { get; } = new PropertiesBarSettings();
        public void BeginInit() { }
        public void EndInit() { }
    }
}
