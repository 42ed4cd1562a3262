// Plain stand-in for the DevExpress.XtraPivotGrid namespace (DevExpress WinForms suite, not
// served): the pivot grid is a DataGridView.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraPivotGrid
{
    public enum PivotGridValueType { Value = 0, Total = 1, GrandTotal = 2, CustomTotal = 3 }

    public enum PivotGroupInterval { Default, Date, DateDay, DateDayOfWeek, DateDayOfYear, DateWeekOfMonth, DateWeekOfYear, DateMonth, DateQuarter, DateYear, YearAge, MonthAge, WeekAge, DayAge, Alphabetical, Numeric, Hour, Minute, Second, DateMonthYear, DateQuarterYear, DateHour, DateHourMinute, DateHourMinuteSecond, Custom }

    public enum PivotArea { RowArea = 0, ColumnArea = 1, FilterArea = 2, DataArea = 3 }

    /// <summary>A field of the pivot: the data member shown, its caption and area.</summary>
    public class PivotGridField : Component
    {
        public PivotGridField() { }
        public PivotGridField(string fieldName, PivotArea area) { FieldName = fieldName; Caption = fieldName; Area = area; }
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public string Name { get; set; }
        public PivotArea Area { get; set; }
        public int AreaIndex { get; set; }
        public bool Visible { get; set; } = true;
        public int Width { get; set; }
        public PivotGroupInterval GroupInterval { get; set; }
        public string UnboundExpression { get; set; }
    }

    public class PivotGridFieldCollection : System.Collections.ObjectModel.Collection<PivotGridField>
    {
        public PivotGridField this[string name]
        {
            get
            {
                foreach (var f in this) if (f.Name == name || f.FieldName == name || f.Caption == name) return f;
                return null;
            }
        }
        public PivotGridField Add(string fieldName, PivotArea area) { var f = new PivotGridField(fieldName, area); Add(f); return f; }
        public void AddRange(PivotGridField[] fields) { foreach (var f in fields) Add(f); }
    }

    public class PivotCellBaseEventArgs : System.EventArgs
    {
        public PivotCellBaseEventArgs(int columnIndex, int rowIndex, object value) { ColumnIndex = columnIndex; RowIndex = rowIndex; Value = value; }
        public int ColumnIndex { get; }
        public int RowIndex { get; }
        public object Value { get; }
        /// <summary>0: a value cell (the table has no total rows or columns).</summary>
        public int RowValueType => 0;
        public int ColumnValueType => 0;
    }

    /// <summary>The data cells of the pivot: the grid columns of its data fields, row by row.</summary>
    public class PivotGridCells
    {
        private readonly PivotGridControl pivot;
        internal PivotGridCells(PivotGridControl pivot) { this.pivot = pivot; }
        public int RowCount => pivot.Rows.Count - (pivot.AllowUserToAddRows ? 1 : 0);
        public int ColumnCount => pivot.DataColumns().Count;
        public PivotCellBaseEventArgs GetCellInfo(int columnIndex, int rowIndex) => new PivotCellBaseEventArgs(columnIndex, rowIndex, pivot.GetCellValue(columnIndex, rowIndex));
    }

    /// <summary>
    /// Unlike the suite's pivot grid, which groups and totals its data by the fields' areas, this
    /// grid shows its rows as bound, and Fields only pick which columns count as data cells.
    /// </summary>
    public class PivotGridControl : DataGridView
    {
        public PivotGridControl() { Cells = new PivotGridCells(this); }
        public PivotGridFieldCollection Fields { get; } = new PivotGridFieldCollection();
        public PivotGridCells Cells { get; }

        internal System.Collections.Generic.List<DataGridViewColumn> DataColumns()
        {
            var l = new System.Collections.Generic.List<DataGridViewColumn>();
            foreach (var f in Fields)
                if (f.Area == PivotArea.DataArea && Column(f) != null) l.Add(Column(f));
            return l;
        }

        private DataGridViewColumn Column(PivotGridField f)
        {
            foreach (DataGridViewColumn c in Columns)
                if (c.DataPropertyName == f.FieldName || c.Name == f.FieldName || c.HeaderText == f.Caption) return c;
            return null;
        }

        /// <summary>The value of data cell (columnIndex among the data fields, rowIndex).</summary>
        public object GetCellValue(int columnIndex, int rowIndex)
        {
            var cols = DataColumns();
            if (columnIndex < 0 || columnIndex >= cols.Count || rowIndex < 0 || rowIndex >= Rows.Count) return null;
            return Rows[rowIndex].Cells[cols[columnIndex].Index].Value;
        }

        /// <summary>The areaIndex-th visible field of an area.</summary>
        public PivotGridField GetFieldByArea(PivotArea area, int areaIndex)
        {
            // AreaIndex is ignored here: fields are counted in collection order among the visible
            // ones of the area, whereas the suite returns the field whose AreaIndex matches.
            int i = 0;
            foreach (var f in Fields)
                if (f.Area == area && f.Visible) { if (i == areaIndex) return f; i++; }
            return null;
        }

        /// <summary>The value of a row or column field at the given row.</summary>
        public object GetFieldValue(PivotGridField field, int index)
        {
            var c = field == null ? null : Column(field);
            if (c == null || index < 0 || index >= Rows.Count) return null;
            return Rows[index].Cells[c.Index].Value;
        }

        /// <summary>The columns (name, header, width, order, visibility) as XML.</summary>
        public void SaveLayoutToXml(string path)
        {
            // Only the grid columns' names, captions, widths, order and visibility are written, in
            // this stub's own XML shape, not the fields' areas that the suite's layout keeps.
            var doc = new System.Xml.Linq.XElement("PivotGridLayout");
            foreach (DataGridViewColumn c in Columns)
                doc.Add(new System.Xml.Linq.XElement("Field", new System.Xml.Linq.XAttribute("Name", c.Name ?? ""), new System.Xml.Linq.XAttribute("Caption", c.HeaderText ?? ""),
                    new System.Xml.Linq.XAttribute("Width", c.Width), new System.Xml.Linq.XAttribute("Index", c.DisplayIndex), new System.Xml.Linq.XAttribute("Visible", c.Visible)));
            doc.Save(path);
        }
    }
}
