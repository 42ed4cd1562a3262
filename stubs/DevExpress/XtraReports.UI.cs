// Plain stand-in for the DevExpress.XtraReports.UI namespace (DevExpress WinForms suite, not
// served): a report holds the data source and name the code gives it.
using System.ComponentModel;

namespace DevExpress.XtraReports.UI
{
    public class XtraReport : Component
    {
        public string Name { get; set; }
        public object DataSource { get; set; }
        public string DataMember { get; set; }
    }
}
