// Plain stand-in for the DevExpress.XtraBars.Docking2010 namespace (DevExpress WinForms suite, not
// served): a document manager shows its view in the container control it is given, one manager
// per container (a new one takes the place of the one before).
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraBars.Docking2010.Views;

namespace DevExpress.XtraBars.Docking2010
{
    public class DocumentManager : Component
    {
        private ContainerControl container;
        public DocumentManager() { }
        public DocumentManager(IContainer container) { container?.Add(this); }

        private BaseView view;
        public BaseView View { get { return view; } set { view = value; if (value != null) value.Manager = this; } }

        public ContainerControl ContainerControl
        {
            get { return container; }
            set
            {
                container = value;
                if (value == null || View == null) return;
                foreach (Control c in value.Controls)
                    if (c is ViewHost old) { value.Controls.Remove(old); old.Dispose(); break; }
                var host = View.Host;
                host.Dock = DockStyle.Fill;
                value.Controls.Add(host);
                host.BringToFront();
            }
        }
    }
}
