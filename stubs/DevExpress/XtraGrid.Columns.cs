// Plain stand-in for the DevExpress.XtraGrid.Columns namespace (DevExpress WinForms suite, not
// served): a grid column holds the field it shows and how; a column of the view's grid shows
// what is set on it.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool FixedWidth { get; set; }
        public bool ReadOnly { get; set; }
    }

    public class OptionsColumnFilter
    {
        public bool AllowFilter { get; set; } = true;
    }

    public class GridColumn : Component
    {
        private string fieldName, caption;
        private bool visible = true;
        private int width;
        internal DataGridViewColumn Column;

        public GridColumn() { }
        internal GridColumn(DataGridViewColumn column)
        {
            Column = column;
            fieldName = string.IsNullOrEmpty(column.DataPropertyName) ? column.Name : column.DataPropertyName;
            caption = column.HeaderText;
            visible = column.Visible;
            width = column.Width;
        }

        public string FieldName { get => fieldName; set { fieldName = value; if (Column != null) Column.DataPropertyName = value; } }
        public string Caption { get => caption; set { caption = value; if (Column != null) Column.HeaderText = value; } }
        public string Name { get; set; }
        public bool Visible { get => visible; set { visible = value; if (Column != null) Column.Visible = value; } }
        /// <summary>
        /// VisibleIndex is only stored here; in the suite, -1 hides the column and other values set
        /// its position.
        /// </summary>
        public int VisibleIndex { get; set; }
        public int Width { get => width; set { width = value; if (Column != null) Column.Width = value; } }
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
        public Type UnboundDataType { get; set; }
        public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }
        public string UnboundExpression { get; set; }
    }

    /// <summary>The columns of a view: one per column of its grid, by index or field name.</summary>
    public class GridColumnCollection : System.Collections.ObjectModel.Collection<GridColumn>
    {
        public GridColumn this[string fieldName]
        {
            get { foreach (var c in this) if (string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)) return c; return null; }
        }
        public GridColumn ColumnByFieldName(string fieldName) => this[fieldName];
        /// <summary>
        /// A column added this way wraps no DataGridViewColumn, so it never appears in the grid,
        /// and its setters only store values.
        /// </summary>
        public GridColumn AddField(string fieldName) { var c = new GridColumn { FieldName = fieldName, Caption = fieldName }; Add(c); return c; }
    }
}
