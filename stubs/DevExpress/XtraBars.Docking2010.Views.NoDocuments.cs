// Plain stand-in for the DevExpress.XtraBars.Docking2010.Views.NoDocuments namespace (DevExpress
// WinForms suite, not served): a document view with no documents, held as a component.
using System.ComponentModel;

namespace DevExpress.XtraBars.Docking2010.Views.NoDocuments
{
    public class NoDocumentsView : Component, ISupportInitialize
    {
        public NoDocumentsView() { }
        public NoDocumentsView(IContainer container) { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
