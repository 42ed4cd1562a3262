// Plain stand-in for the DevExpress.XtraCharts.Wizard namespace (DevExpress WinForms suite, not
// served): the chart wizard is a dialog with a property grid on the chart; its groups and pages
// are listed by name and can be taken out.
using System.Collections.Generic;
using System.Windows.Forms;

namespace DevExpress.XtraCharts.Wizard
{
    public class WizardPage
    {
        public WizardPage(string name) { Name = name; }
        public string Name { get; }
    }

    public class WizardGroup
    {
        public WizardGroup(string name, params string[] pages) { Name = name; foreach (var p in pages) Pages.Add(new WizardPage(p)); }
        public string Name { get; }
        public List<WizardPage> Pages { get; } = new List<WizardPage>();
        public void UnregisterPage(WizardPage page) { Pages.Remove(page); }
    }

    public enum DataPageTab { SeriesBinding, Points, SeriesDataMember }

    public class WizardDataPage : WizardPage
    {
        public WizardDataPage() : base("Data") { }
        public List<DataPageTab> HiddenPageTabs { get; } = new List<DataPageTab>();
    }

    public class ChartWizard
    {
        public WizardDataPage DataPage { get; } = new WizardDataPage();
        private readonly ChartControl chart;

        public ChartWizard(ChartControl chart)
        {
            this.chart = chart;
            Groups.Add(new WizardGroup("Construction", "Chart Type", "Appearance", "Series", "Data", "Chart"));
            Groups.Add(new WizardGroup("Presentation", "Diagram", "Axes", "Titles", "Legend"));
        }

        public List<WizardGroup> Groups { get; } = new List<WizardGroup>();
        public void UnregisterGroup(WizardGroup group) { Groups.Remove(group); }

        /// <summary>
        /// Groups, their pages and DataPage.HiddenPageTabs are never read here, so unregistering
        /// changes nothing on screen, unlike the DevExpress wizard, which shows only the pages
        /// still registered.
        /// </summary>
        public DialogResult ShowDialog()
        {
            using (var f = new Form { Text = "Chart Wizard", Width = 480, Height = 520, StartPosition = FormStartPosition.CenterParent })
            {
                var grid = new PropertyGrid { Dock = DockStyle.Fill, SelectedObject = chart };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
                f.Controls.Add(grid);
                f.Controls.Add(ok);
                f.AcceptButton = ok;
                return f.ShowDialog();
            }
        }
    }
}
