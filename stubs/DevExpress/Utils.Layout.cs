// Plain stand-in for the DevExpress.Utils.Layout namespace (DevExpress WinForms suite, not
// served): TablePanel is a TableLayoutPanel whose rows and columns are the Designer's.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Layout
{
    public enum TablePanelEntityStyle { Absolute, Relative, AutoSize }

    public abstract class TablePanelEntity
    {
        protected TablePanelEntity(TablePanelEntityStyle style, float size) { Style = style; Size = size; }
        public TablePanelEntityStyle Style { get; set; }
        public float Size { get; set; }
        public bool Visible { get; set; } = true;
        internal SizeType SizeType => Style == TablePanelEntityStyle.Absolute ? SizeType.Absolute
            : Style == TablePanelEntityStyle.Relative ? SizeType.Percent : SizeType.AutoSize;
    }

    public class TablePanelColumn : TablePanelEntity
    {
        public TablePanelColumn() : base(TablePanelEntityStyle.Relative, 1f) { }
        public TablePanelColumn(TablePanelEntityStyle style, float width) : base(style, width) { }
        public float Width { get => Size; set => Size = value; }
    }

    public class TablePanelRow : TablePanelEntity
    {
        public TablePanelRow() : base(TablePanelEntityStyle.Relative, 1f) { }
        public TablePanelRow(TablePanelEntityStyle style, float height) : base(style, height) { }
        public float Height { get => Size; set => Size = value; }
    }

    public class TablePanelColumnCollection : Collection<TablePanelColumn>
    {
        private readonly TablePanel owner;
        internal TablePanelColumnCollection(TablePanel owner) { this.owner = owner; }
        public void AddRange(TablePanelColumn[] columns) { foreach (var c in columns) Add(c); }
        protected override void InsertItem(int index, TablePanelColumn item)
        {
            base.InsertItem(index, item);
            owner.ColumnStyles.Insert(index, new ColumnStyle(item.SizeType, item.Size));
            owner.ColumnCount = Count;
        }
    }

    public class TablePanelRowCollection : Collection<TablePanelRow>
    {
        private readonly TablePanel owner;
        internal TablePanelRowCollection(TablePanel owner) { this.owner = owner; }
        public void AddRange(TablePanelRow[] rows) { foreach (var r in rows) Add(r); }
        protected override void InsertItem(int index, TablePanelRow item)
        {
            base.InsertItem(index, item);
            owner.RowStyles.Insert(index, new RowStyle(item.SizeType, item.Size));
            owner.RowCount = Count;
        }
    }

    public class TablePanel : TableLayoutPanel, ISupportInitialize
    {
        public TablePanel()
        {
            Columns = new TablePanelColumnCollection(this);
            Rows = new TablePanelRowCollection(this);
        }
        public TablePanelColumnCollection Columns { get; }
        public TablePanelRowCollection Rows { get; }
        public ContentAlignment ContentImageAlignment { get; set; }
        public Image ContentImage { get; set; }
        public bool UseSkinIndents { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
