// Plain stand-in for the DevExpress.XtraGrid namespace (DevExpress WinForms suite, not served):
// the grid control is a DataGridView; its views act on it.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class ViewRepositoryCollection : Collection<BaseView>
    {
        private readonly GridControl owner;
        internal ViewRepositoryCollection(GridControl owner) { this.owner = owner; }
        public void AddRange(BaseView[] views) { foreach (var v in views) Add(v); }
        protected override void InsertItem(int index, BaseView item)
        {
            base.InsertItem(index, item);
            if (item.GridControl == null) item.GridControl = owner;
        }
    }

    /// <summary>
    /// Unlike the suite's GridControl, which displays its MainView, this control is itself a
    /// DataGridView, and the views only read and set its properties.
    /// </summary>
    public class GridControl : DataGridView
    {
        private BaseView mainView;
        public GridControl() { ViewCollection = new ViewRepositoryCollection(this); }
        public ViewRepositoryCollection ViewCollection { get; }
        public BaseView MainView
        {
            get { return mainView; }
            set { mainView = value; if (value != null && value.GridControl == null) value.GridControl = this; }
        }
        public BaseView DefaultView => mainView;
        public System.Collections.Generic.List<DevExpress.XtraEditors.Repository.RepositoryItem> RepositoryItems { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.Repository.RepositoryItem>();
        /// <summary>Shows the data source's current rows again.</summary>
        public void RefreshDataSource()
        {
            if (DataSource != null && BindingContext != null) ((CurrencyManager)BindingContext[DataSource, DataMember]).Refresh();
        }
    }
}
