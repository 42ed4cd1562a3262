// Stand-in for the ContourCube OLAP ActiveX (CCubeX4 cube objects and the AxCCubeX4 control
// wrapper; commercial, Windows COM, not to be had). It holds the cube definition the code sets
// (base facts, facts, formulas, dimensions and their date splits, calc functions, captions,
// formats, axes), takes the rows of an ADODB.Recordset on Open, and Save writes the cube file as
// plain text: a section per part of the definition, then [data] with a tab-separated header and
// one line per row (the date splits computed from their date field). Members the code calls only.
// Enum values are the stand-in's own: TxDimAxis 0 outside, 1 horizontal (columns), 2 vertical
// (rows), 3 invisible, as the numbers of dimension.txt; TxFactAlgorithm 1 sum.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace CCubeX4
{
    public enum TxFactAlgorithm { xfaa_SUM = 1, xfam_COUNT = 2 }

    public enum TxDimAxis { xda_outside = 0, xda_horizontal = 1, xda_vertical = 2, xda_invisible = 3, xda_every = 4 }

    public enum TxDimModifier { xmt_None = 0, xmt_y_split, xmt_m_split, xmt_d_split, xmt_hour_split, xmt_w_split, xmt_dw_split, xmt_time_split }

    public enum TxDatasetAggrID { xdsa_None = 0, xdsa_COUNT = 1 }

    public enum TxFactCountLevel { xfcnt_None = 0, xfcnt_CHILDCOUNT = 1, xfcnt_LEAFCOUNT = 2 }

    public enum TxOLAPFieldType { xoft_None = 0, xoft_DateTime = 1 }

    public enum TxOlapReportType { xolaprpt_HTML = 0, xolaprpt_XLS = 1, xolaprpt_TXT = 2, xolaprpt_CSV = 3 }

    public partial interface IViewFact
    {
        string Name { get; }
        string Caption { get; set; }
        bool Visible { get; set; }
        bool Enabled { get; set; }
        FactAppearance Appearance { get; }
    }

    public partial interface ICubeFact
    {
        string Name { get; }
        string Caption { get; set; }
        TxFactCountLevel CountLevel { get; set; }
    }

    public partial interface IViewDim
    {
        string Name { get; }
        string Caption { get; set; }
        int Width { get; set; }
    }

    public class FactAppearance
    {
        public string Format { get; set; } = "";
    }

    public class CubeBaseFact
    {
        internal CubeBaseFact(string name, string source) { Name = name; Source = source ?? ""; }
        public string Name { get; }
        public string Source { get; }
        public TxDatasetAggrID SourceAggregator { get; set; }
    }

    /// <summary>A cube fact; the control's view of the fact is the same object.</summary>
    public partial class CubeFact : ICubeFact, IViewFact
    {
        internal CubeFact(string name, string baseFact, TxFactAlgorithm algorithm, string formula)
        {
            Name = name; Caption = name; BaseFact = baseFact ?? ""; Algorithm = algorithm; Formula = formula ?? "";
        }
        public string Name { get; }
        public string BaseFact { get; }
        public TxFactAlgorithm Algorithm { get; }
        public string Formula { get; }
        public string Caption { get; set; }
        public TxFactCountLevel CountLevel { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public FactAppearance Appearance { get; } = new FactAppearance();
    }

    /// <summary>A cube dimension (a field, or a split of a date dimension); also its view.</summary>
    public partial class CubeDim : IViewDim
    {
        private readonly Cube cube;

        internal CubeDim(Cube cube, string name, string source, TxOLAPFieldType type, TxDimModifier modifier, TxDimAxis axis)
        {
            this.cube = cube; Name = name; Caption = name; Source = source ?? ""; FieldType = type; Modifier = modifier;
            MoveTo(axis, -1);
        }
        public string Name { get; }
        public string Source { get; }
        public TxOLAPFieldType FieldType { get; }
        public TxDimModifier Modifier { get; }
        public string Caption { get; set; }
        public int Width { get; set; }
        public TxDimAxis Axis { get; private set; }
        public int Position { get; private set; }

        /// <summary>Puts the dimension on an axis at a position (-1: after those already there).</summary>
        public void MoveTo(TxDimAxis axis, int position)
        {
            Axis = axis;
            if (position < 0)
            {
                position = 0;
                foreach (CubeDim d in cube.Dims) if (d != this && d.Axis == axis) position = Math.Max(position, d.Position + 1);
            }
            Position = position;
            cube.Grid?.Invalidate();
        }
    }

    public partial class NamedList<T> : IEnumerable where T : class
    {
        protected readonly List<T> items = new List<T>();
        private readonly Func<T, string> nameOf;

        internal NamedList(Func<T, string> nameOf) { this.nameOf = nameOf; }

        public int Count => items.Count;
        public void Clear() => items.Clear();
        /// <summary>Walks the items as they were when it began (the code adds facts while it walks them).</summary>
        public IEnumerator GetEnumerator() => items.ToArray().GetEnumerator();
        internal IEnumerable<T> All => items;

        /// <summary>An item by name or, failing that, by its zero-based index.</summary>
        internal T Find(object index)
        {
            if (index is string s)
            {
                T byName = items.Find(x => string.Equals(nameOf(x), s.Trim(), StringComparison.OrdinalIgnoreCase));
                if (byName != null) return byName;
                if (!double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out _))
                    throw new ArgumentException("Item not found: " + s);
            }
            int i = Convert.ToInt32(index, CultureInfo.InvariantCulture);
            if (i < 0 || i >= items.Count) throw new ArgumentOutOfRangeException(nameof(index), "Index out of range: " + i);
            return items[i];
        }

        internal T Added(T item)
        {
            if (items.Exists(x => string.Equals(nameOf(x), nameOf(item), StringComparison.OrdinalIgnoreCase)))
                throw new ArgumentException("Name already used: " + nameOf(item));
            items.Add(item);
            return item;
        }
    }

    public class CubeBaseFacts : NamedList<CubeBaseFact>
    {
        internal CubeBaseFacts() : base(x => x.Name) { }
        public CubeBaseFact Add(string name, string source) => Added(new CubeBaseFact(name, source));
        public CubeBaseFact this[object index] => Find(index);
    }

    public class CubeFacts : NamedList<CubeFact>
    {
        internal CubeFacts() : base(x => x.Name) { }
        public ICubeFact Add(string name, string baseFact, TxFactAlgorithm algorithm) => Added(new CubeFact(name, baseFact, algorithm, null));
        public ICubeFact AddFormula(string name, string formula) => Added(new CubeFact(name, null, 0, formula));
        public ICubeFact this[object index] => Find(index);
    }

    public class CubeDims : NamedList<CubeDim>
    {
        private readonly Cube cube;
        internal CubeDims(Cube cube) : base(x => x.Name) { this.cube = cube; }
        public CubeDim Add(string name, string field, TxOLAPFieldType type, TxDimAxis axis) =>
            Added(new CubeDim(cube, name, field, type, TxDimModifier.xmt_None, axis));
        public CubeDim AddCalculated(string name, string sourceDim, TxDimModifier modifier, TxDimAxis axis) =>
            Added(new CubeDim(cube, name, sourceDim, TxOLAPFieldType.xoft_None, modifier, axis));
        public CubeDim this[object index] => Find(index);
    }

    public class CalcFunctions : IEnumerable
    {
        private readonly List<string> list = new List<string>();
        public int Count => list.Count;
        public void Add(string definition) => list.Add(definition);
        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    public class CalcContext
    {
        public CalcFunctions Functions { get; } = new CalcFunctions();
    }

    /// <summary>The cube: its definition and the rows it was opened on.</summary>
    public partial class Cube
    {
        private string[] columns = new string[0];
        private readonly List<object[]> rows = new List<object[]>();

        public Cube()
        {
            Dims = new CubeDims(this);
        }

        public CubeBaseFacts BaseFacts { get; } = new CubeBaseFacts();
        public CubeFacts Facts { get; } = new CubeFacts();
        public CubeDims Dims { get; }
        public CalcContext CalcContext { get; } = new CalcContext();
        public bool Active { get; set; }
        internal string TotalsString { get; set; } = "";
        /// <summary>The grid showing the cube, if any: it is drawn again when the view changes.</summary>
        internal AxCCubeX4.AxContourCubeX Grid { get; set; }

        /// <summary>Reads the rows of an ADODB.Recordset; each field a base fact or dimension names must be there.</summary>
        public void Open(object source, int count)
        {
            var rs = source as ADODB.Recordset;
            if (rs == null) throw new ArgumentException("Cube.Open: the source is not a recordset.");
            var names = new List<string>();
            foreach (ADODB.Field f in rs.Fields) names.Add(f.Name);
            foreach (CubeBaseFact b in BaseFacts.All)
                if (b.SourceAggregator != TxDatasetAggrID.xdsa_COUNT) Need(names, b.Source != "" ? b.Source : b.Name);
            foreach (CubeDim d in Dims.All)
                if (d.Modifier == TxDimModifier.xmt_None) Need(names, d.Source);
                else Dims.Find(d.Source);
            columns = names.ToArray();
            rows.Clear();
            rs.MoveFirst();
            while (!rs.EOF && (count < 0 || rows.Count < count))
            {
                var row = new object[columns.Length];
                for (int i = 0; i < columns.Length; i++) row[i] = rs.Fields[i].Value;
                rows.Add(row);
                rs.MoveNext();
            }
            Active = true;
        }

        private static void Need(List<string> names, string field)
        {
            if (!names.Exists(n => string.Equals(n, field, StringComparison.OrdinalIgnoreCase)))
                throw new ArgumentException("Field not found in the data source: " + field);
        }

        /// <summary>Writes the cube file: the definition, then the data rows.</summary>
        public void Save(string fileName)
        {
            var w = new StringBuilder();
            w.AppendLine("ContourCube stand-in cube file 1");
            w.AppendLine("[cube]");
            w.AppendLine("totals\t" + Text(TotalsString));
            w.AppendLine("[functions]");
            foreach (string f in CalcContext.Functions) w.AppendLine(Text(f));
            w.AppendLine("[basefacts]");
            w.AppendLine("name\tsource\taggregator");
            foreach (CubeBaseFact b in BaseFacts.All) w.AppendLine(Line(b.Name, b.Source, b.SourceAggregator));
            w.AppendLine("[facts]");
            w.AppendLine("name\tbasefact\talgorithm\tformula\tcaption\tformat\tvisible\tenabled\tcountlevel");
            foreach (CubeFact f in Facts.All)
                w.AppendLine(Line(f.Name, f.BaseFact, f.Formula != "" ? "" : (object)f.Algorithm, f.Formula, f.Caption,
                    f.Appearance.Format, f.Visible, f.Enabled, f.CountLevel));
            w.AppendLine("[dims]");
            w.AppendLine("name\tsource\ttype\tmodifier\taxis\tposition\tcaption\twidth");
            foreach (CubeDim d in Dims.All)
                w.AppendLine(Line(d.Name, d.Source, d.FieldType, d.Modifier, d.Axis, d.Position, d.Caption, d.Width));
            w.AppendLine("[data]");
            var splits = new List<CubeDim>();
            foreach (CubeDim d in Dims.All) if (d.Modifier != TxDimModifier.xmt_None) splits.Add(d);
            var header = new List<object>(columns);
            foreach (CubeDim d in splits) header.Add(d.Name);
            w.AppendLine(Line(header.ToArray()));
            foreach (object[] row in rows)
            {
                var cells = new List<object>(row);
                foreach (CubeDim d in splits) cells.Add(Split(d, row));
                w.AppendLine(Line(cells.ToArray()));
            }
            File.WriteAllText(fileName, w.ToString(), new UTF8Encoding(false));
        }

        /// <summary>The value of a date split for a row, from its date dimension's field.</summary>
        private object Split(CubeDim split, object[] row)
        {
            CubeDim date = Dims.Find(split.Source);
            int i = Array.FindIndex(columns, c => string.Equals(c, date.Source, StringComparison.OrdinalIgnoreCase));
            object v = i < 0 ? null : row[i];
            DateTime t;
            if (v is DateTime dt) t = dt;
            else if (v == null || !DateTime.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture, DateTimeStyles.None, out t)) return null;
            switch (split.Modifier)
            {
                case TxDimModifier.xmt_y_split: return t.Year;
                case TxDimModifier.xmt_m_split: return t.Month;
                case TxDimModifier.xmt_d_split: return t.Day;
                case TxDimModifier.xmt_hour_split: return t.Hour;
                case TxDimModifier.xmt_w_split: return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(t, CalendarWeekRule.FirstDay, DayOfWeek.Sunday);
                case TxDimModifier.xmt_dw_split: return (int)t.DayOfWeek + 1;
                default: return null;
            }
        }

        private static string Line(params object[] values)
        {
            var parts = new string[values.Length];
            for (int i = 0; i < values.Length; i++) parts[i] = Text(values[i]);
            return string.Join("\t", parts);
        }

        private static string Text(object v)
        {
            if (v == null || v is DBNull) return "";
            string s = v is DateTime t ? t.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                : Convert.ToString(v, CultureInfo.InvariantCulture);
            return s.Replace('\t', ' ').Replace('\r', ' ').Replace('\n', ' ');
        }
    }

    /// <summary>The control's facts: the cube's facts as the grid shows them.</summary>
    public partial class ViewFacts : IEnumerable
    {
        private readonly Cube cube;
        internal ViewFacts(Cube cube) { this.cube = cube; }
        public int Count => cube.Facts.Count;
        public IViewFact this[object index] => cube.Facts.Find(index);
        public IEnumerator GetEnumerator() => cube.Facts.GetEnumerator();
    }

    /// <summary>The control's dimensions: the cube's dimensions as the grid shows them.</summary>
    public partial class ViewDims : IEnumerable
    {
        private readonly Cube cube;
        internal ViewDims(Cube cube) { this.cube = cube; }
        public int Count => cube.Dims.Count;
        public IViewDim this[object index] => cube.Dims.Find(index);
        public IEnumerator GetEnumerator() => cube.Dims.GetEnumerator();
    }
}

namespace AxCCubeX4
{
    using CCubeX4;

    /// <summary>
    /// The ContourCube grid control, holding its cube. It shows the view as a plain text grid: a
    /// line of the outside dimensions' titles, one of the column dimensions' titles, then the table
    /// the reports write (its head starts with the row dimensions' titles); a double click on a
    /// title raises OnDimTitleDblClick with that dimension.
    /// </summary>
    public partial class AxContourCubeX : ScrollableControl, ISupportInitialize
    {
        public AxContourCubeX()
        {
            Cube = new Cube { Grid = this };
            Facts = new ViewFacts(Cube);
            Dims = new ViewDims(Cube);
            AutoScroll = true;
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.ResizeRedraw, true);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Cube Cube { get; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ViewFacts Facts { get; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ViewDims Dims { get; }

        private bool active;
        public bool Active { get => active; set { active = value; Invalidate(); } }

        public string TotalsString
        {
            get => Cube.TotalsString;
            set => Cube.TotalsString = value ?? "";
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>A double click on a dimension's title in the grid.</summary>
        public event IContourGridEvents_OnDimTitleDblClickEventHandler OnDimTitleDblClick;
        /// <summary>After a dimension filter changed.</summary>
        public event EventHandler OnFiltered;

        /// <summary>After the cube's filter is applied: the grid is drawn again and OnFiltered raised.</summary>
        internal void Filtered()
        {
            Invalidate();
            OnFiltered?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>The cells shown, each with its box, its text and, for a title, its dimension.</summary>
        private List<(Rectangle box, string text, CubeDim dim)> Cells()
        {
            var lines = new List<List<(string, CubeDim)>>();
            List<(string, CubeDim)> Titles(IEnumerable<CubeDim> dims) => dims.Select(d => (d.Caption, d)).ToList();
            var outside = Cube.GetAxisDims(TxDimAxis.xda_outside).Where(d => !d.HideWhenOutside);
            if (outside.Any()) lines.Add(Titles(outside));
            int rowDims = VAxis.Shown.Count;
            if (HAxis.Shown.Count > 0) lines.Add(Enumerable.Repeat(("", (CubeDim)null), rowDims).Concat(Titles(HAxis.Shown)).ToList());
            var table = Table();
            lines.Add(Titles(VAxis.Shown).Concat(table[0].Skip(rowDims).Select(t => (t, (CubeDim)null))).ToList());
            lines.AddRange(table.Skip(1).Select(l => l.Select(t => (t, (CubeDim)null)).ToList()));
            var widths = new List<int>();
            foreach (var l in lines)
                for (int i = 0; i < l.Count; i++)
                {
                    int w = TextRenderer.MeasureText(l[i].Item1, Font).Width + 6;
                    if (i < widths.Count) widths[i] = Math.Max(widths[i], w); else widths.Add(w);
                }
            int h = Font.Height + 6, top = Covered();
            var cells = new List<(Rectangle, string, CubeDim)>();
            for (int r = 0; r < lines.Count; r++)
                for (int i = 0, x = 0; i < lines[r].Count; x += widths[i], i++)
                    cells.Add((new Rectangle(x, top + r * h, widths[i], h), lines[r][i].Item1, lines[r][i].Item2));
            return cells;
        }

        /// <summary>The height of the top that controls in front of it cover (the cube form docks its menu over the grid): the grid is drawn below.</summary>
        private int Covered() => Parent == null ? 0 : Parent.Controls.Cast<Control>()
            .Where(c => Parent.Controls.GetChildIndex(c) < Parent.Controls.GetChildIndex(this) && c.Top <= Top && c.Bottom > Top && c.Left < Right && c.Right > Left)
            .Select(c => c.Bottom - Top).DefaultIfEmpty(0).Max();

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var cells = Cells();
            var all = cells.Aggregate(Rectangle.Empty, (u, c) => Rectangle.Union(u, c.box));
            AutoScrollMinSize = new Size(all.Right + 1, all.Bottom + 1);
            e.Graphics.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y);
            foreach (var c in cells)
            {
                e.Graphics.FillRectangle(c.dim != null ? SystemBrushes.Control : SystemBrushes.Window, c.box);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, c.box);
                TextRenderer.DrawText(e.Graphics, c.text, Font, c.box, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left);
            }
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            var at = new Point(e.X - AutoScrollPosition.X, e.Y - AutoScrollPosition.Y);
            var title = Cells().FirstOrDefault(c => c.dim != null && c.box.Contains(at));
            if (title.dim != null) OnDimTitleDblClick?.Invoke(this, new IContourGridEvents_OnDimTitleDblClickEvent(title.dim));
        }
    }

    public class IContourGridEvents_OnDimTitleDblClickEvent : EventArgs
    {
        public IContourGridEvents_OnDimTitleDblClickEvent(IViewDim gridDim) { this.gridDim = gridDim; }
        public IViewDim gridDim;
    }

    public delegate void IContourGridEvents_OnDimTitleDblClickEventHandler(object sender, IContourGridEvents_OnDimTitleDblClickEvent e);
}
