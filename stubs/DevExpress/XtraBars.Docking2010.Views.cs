// Plain stand-in for the DevExpress.XtraBars.Docking2010.Views namespace (DevExpress WinForms suite,
// not served): a view holds its documents (each wrapping a control of the code) and shows them in a
// host control that its document manager puts in the form.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class BaseDocument
    {
        public string Caption { get; set; }
        public string ControlName { get; set; }
        public Control Control { get; internal set; }
    }

    public class BaseDocumentCollection : Collection<BaseDocument> { }

    public abstract class BaseView : Component
    {
        private ViewHost host;
        public BaseDocumentCollection Documents { get; } = new BaseDocumentCollection();
        public DocumentManager Manager { get; internal set; }
        public DefaultBoolean AllowDocumentStateChangeAnimation { get; set; } = DefaultBoolean.Default;

        internal ViewHost Host
        {
            get { if (host == null || host.IsDisposed) host = new ViewHost(this); return host; }
        }

        protected abstract BaseDocument CreateDocument(Control control);

        public BaseDocument AddDocument(Control control)
        {
            var doc = CreateDocument(control);
            doc.Control = control;
            doc.ControlName = control.Name;
            doc.Caption = control.Text;
            Documents.Add(doc);
            Host.Controls.Add(control);
            return doc;
        }

        /// <summary>Places the documents' controls in the host and draws their captions.</summary>
        protected internal abstract void Arrange(ScrollableControl host);
        protected internal abstract void PaintCaptions(Graphics g, Font font);

        public abstract void SaveLayoutToXml(string xmlFile);
    }

    /// <summary>The control that shows a view in its form.</summary>
    public class ViewHost : Panel
    {
        private readonly BaseView view;
        private bool arranging;
        internal ViewHost(BaseView view)
        {
            this.view = view;
            AutoScroll = true;
            DoubleBuffered = true;
        }
        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (arranging) return;
            arranging = true;
            try { view.Arrange(this); } finally { arranging = false; }
            Invalidate();
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            view.PaintCaptions(e.Graphics, Font);
        }
    }
}
