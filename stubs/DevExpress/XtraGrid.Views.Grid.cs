// Plain stand-in for the DevExpress.XtraGrid.Views.Grid namespace (DevExpress WinForms suite, not
// served): the grid view of a grid control.
using System;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridViewAppearances
    {
        public DevExpress.Utils.AppearanceObject HeaderPanel { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject Row { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject FooterPanel { get; } = new DevExpress.Utils.AppearanceObject();
    }

    public class GridOptionsView
    {
        public bool ShowGroupPanel { get; set; } = true;
        public bool ColumnAutoWidth { get; set; } = true;
        public bool ShowFooter { get; set; }
        public DevExpress.Utils.DefaultBoolean ColumnHeaderAutoHeight { get; set; }
    }

    public class GridOptionsFilter
    {
        public bool AllowFilterEditor { get; set; } = true;
    }

    public class GridOptionsFind
    {
        public bool AllowFindPanel { get; set; }
    }

    /// <summary>The rows of the grid as a table: its columns, heights and scroll bars are the grid's.</summary>
    public class GridView : ColumnView
    {
        private readonly DevExpress.XtraGrid.Columns.GridColumnCollection columns = new DevExpress.XtraGrid.Columns.GridColumnCollection();
        public GridView() { }
        public GridView(GridControl grid) { GridControl = grid; }
        /// <summary>
        /// The appearance and option objects only hold values; this stub applies none of them to
        /// the grid, whereas the suite's view draws and behaves by them.
        /// </summary>
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsFilter OptionsFilter { get; } = new GridOptionsFilter();
        public GridOptionsFind OptionsFind { get; } = new GridOptionsFind();
        public int FooterPanelHeight { get; set; }
        /// <summary>The grid's columns (refreshed from the grid each time they are asked for).</summary>
        public DevExpress.XtraGrid.Columns.GridColumnCollection Columns
        {
            get
            {
                if (GridControl == null) return columns;
                foreach (System.Windows.Forms.DataGridViewColumn c in GridControl.Columns)
                {
                    bool known = false;
                    foreach (var g in columns) if (g.Column == c) { known = true; break; }
                    if (!known) columns.Add(new DevExpress.XtraGrid.Columns.GridColumn(c));
                }
                return columns;
            }
        }
        /// <summary>
        /// Both heights ignore values of zero or less here, so neither can go back to automatic
        /// sizing, which the suite's view gives for -1.
        /// </summary>
        public int ColumnPanelRowHeight
        {
            get { return GridControl?.ColumnHeadersHeight ?? 0; }
            set { if (GridControl != null && value > 0) { GridControl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.EnableResizing; GridControl.ColumnHeadersHeight = value; } }
        }
        public int RowHeight
        {
            get { return GridControl?.RowTemplate.Height ?? 0; }
            set { if (GridControl != null && value > 0) { GridControl.RowTemplate.Height = value; foreach (System.Windows.Forms.DataGridViewRow r in GridControl.Rows) r.Height = value; } }
        }
        /// <summary>
        /// Always is not kept: setting it shows both bars like Auto, and reading gives only Auto or
        /// Never.
        /// </summary>
        public ScrollVisibility HorzScrollVisibility
        {
            get { return GridControl == null || GridControl.ScrollBars == System.Windows.Forms.ScrollBars.Both || GridControl.ScrollBars == System.Windows.Forms.ScrollBars.Horizontal ? ScrollVisibility.Auto : ScrollVisibility.Never; }
            set { if (GridControl != null) GridControl.ScrollBars = value == ScrollVisibility.Never ? System.Windows.Forms.ScrollBars.Vertical : System.Windows.Forms.ScrollBars.Both; }
        }
        public void BestFitColumns() { GridControl?.AutoResizeColumns(System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells); }
        public void PopulateColumns()
        {
            if (GridControl == null) return;
            columns.Clear();
            GridControl.AutoGenerateColumns = true;
            var ds = GridControl.DataSource;
            GridControl.DataSource = null;
            GridControl.DataSource = ds;
        }
        /// <summary>
        /// These events are never raised here, unlike the suite's view, which raises them while
        /// editing cells and drawing headers and footer cells.
        /// </summary>
        public event CustomRowCellEditEventHandler CustomRowCellEditForEditing;
        public event ColumnHeaderCustomDrawEventHandler CustomDrawColumnHeader;
        public event FooterCellCustomDrawEventHandler CustomDrawFooterCell;
    }

    public delegate void CustomRowCellEditEventHandler(object sender, CustomRowCellEditEventArgs e);
    public delegate void ColumnHeaderCustomDrawEventHandler(object sender, ColumnHeaderCustomDrawEventArgs e);
    public delegate void FooterCellCustomDrawEventHandler(object sender, FooterCellCustomDrawEventArgs e);

    public class CustomRowCellEditEventArgs : EventArgs
    {
        public CustomRowCellEditEventArgs(int rowHandle, DevExpress.XtraGrid.Columns.GridColumn column, DevExpress.XtraEditors.Repository.RepositoryItem item) { RowHandle = rowHandle; Column = column; RepositoryItem = item; }
        public int RowHandle { get; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public DevExpress.XtraEditors.Repository.RepositoryItem RepositoryItem { get; set; }
    }

    public class ColumnHeaderCustomDrawEventArgs : EventArgs
    {
        public ColumnHeaderCustomDrawEventArgs(DevExpress.XtraGrid.Columns.GridColumn column) { Column = column; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public bool Handled { get; set; }
    }

    public class FooterCellCustomDrawEventArgs : EventArgs
    {
        public FooterCellCustomDrawEventArgs(DevExpress.XtraGrid.Columns.GridColumn column) { Column = column; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public bool Handled { get; set; }
    }
}
