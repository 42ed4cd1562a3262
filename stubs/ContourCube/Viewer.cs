// Stand-in for the ContourCube grid viewer (AxContourCubeX on the forms of quavinocubo and
// quavinoapp; commercial ActiveX, not to be had), beside ContourCube.cs (the cube itself).
// Load reads back the cube file Save writes; the grid's axes hold the distinct value tuples of
// the dimensions placed on them (vertical: rows, horizontal: columns), a cell is the sum of a
// fact's base field over the rows of its row and column tuples (a formula fact: its formula on the
// cell's values of the facts it names, %Total(fact) the fact's grand total over the rows shown;
// + - * / and %Total only, the forms the code gives; a division by zero shows #+INF or #FPERR),
// and dimension filters keep the values the code lets through. An axis shows its dimensions
// down to the drill-down level the code sets, its tuples sorted by a fact's values where the
// code sorts the grid, then a totals section where its first dimension shows totals. Reports
// write the grid as HTML, CSV, text or an Excel-readable table.
// Members the code calls only; the control shows the reports' table (ContourCube.cs).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace CCubeX4
{
    public enum TxCCubeDSType { xcdt_MicroCube = 0, xcdt_Recordset = 1 }
    public enum TxFilterOperation { xfo_Reset = 0, xfo_FilterAll = 1 }
    public enum TxPrintReportFlags { xprf_None = 0, xprf_Colored = 1 }

    public interface IGridFact { string Name { get; } string Caption { get; set; } }
    public interface IGridDim { string Name { get; } string Caption { get; set; } }

    public partial class NamedList<T>
    {
        public bool Exists(string name) => items.Exists(x => string.Equals(nameOf(x), name, StringComparison.OrdinalIgnoreCase));
    }
    public interface IContourDatapoint { int Cardinality { get; } }
    public interface IDimsFilter
    {
        void Apply();
        void FilterAll(string dim, TxFilterOperation operation);
    }

    public partial interface IViewDim
    {
        CubeDim CubeDim { get; }
        bool Descending { get; set; }
        bool HideWhenOutside { get; set; }
        bool NoTotals { get; set; }
    }

    public partial interface IViewFact { int Width { get; set; } }
    public partial interface ICubeFact { bool Active { get; set; } }

    public partial class CubeFact : IGridFact
    {
        public int Width { get; set; }
        public bool Active { get; set; } = true;
    }

    public partial class CubeDim : IGridDim
    {
        public void MoveTo(TxDimAxis axis) => MoveTo(axis, -1);
        private readonly HashSet<string> hidden = new HashSet<string>();
        CubeDim IViewDim.CubeDim => this;
        public bool Descending { get; set; }
        public bool HideWhenOutside { get; set; }
        public bool NoTotals { get; set; }
        public int Pos => Position;
        public bool HasFilter => hidden.Count > 0;

        /// <summary>xfo_FilterAll hides every value, xfo_Reset shows them all again.</summary>
        public void Filter(TxFilterOperation operation)
        {
            hidden.Clear();
            if (operation == TxFilterOperation.xfo_FilterAll)
                foreach (object v in cube.ValuesOf(this)) hidden.Add(Key(v));
        }

        /// <summary>Shows (hide False) or hides (hide True) one value.</summary>
        public void FilterValue(object value, bool hide)
        {
            if (hide) hidden.Add(Key(value)); else hidden.Remove(Key(value));
        }

        internal bool Shows(object value) => !hidden.Contains(Key(value));

        /// <summary>The dimension's distinct values: 1 those shown, 2 those filtered out.</summary>
        public IList GetValues(int which)
        {
            var list = new ArrayList();
            foreach (object v in cube.ValuesOf(this)) if (Shows(v) == (which == 1)) list.Add(v);
            return list;
        }

        internal static string Key(object v) => Convert.ToString(v, CultureInfo.InvariantCulture) ?? "";
    }

    public partial class ViewFacts { public bool Exists(string name) => cube.Facts.All.Any(f => string.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase)); }
    public partial class ViewDims { public bool Exists(string name) => cube.Dims.All.Any(d => string.Equals(d.Name, name, StringComparison.OrdinalIgnoreCase)); }

    public class DimsFilter : IDimsFilter
    {
        private readonly Cube cube;
        internal DimsFilter(Cube cube) { this.cube = cube; }
        public void Apply() => cube.Grid?.Filtered();
        public void FilterAll(string dim, TxFilterOperation operation) => cube.Dims[dim].Filter(operation);
    }

    public partial class Cube
    {
        public TxCCubeDSType DataSourceType { get; set; }
        public bool PreGrouping { get; set; }
        public TxDimAxis RootAxis { get; set; } = TxDimAxis.xda_vertical;
        public IDimsFilter DimensionsFilter => new DimsFilter(this);

        /// <summary>The dimensions on an axis, in their order there.</summary>
        public List<CubeDim> GetAxisDims(TxDimAxis axis) => Dims.All.Where(d => d.Axis == axis).OrderBy(d => d.Position).ToList();

        internal object ValueOf(CubeDim d, object[] row)
        {
            if (d.Modifier != TxDimModifier.xmt_None) return Split(d, row);
            int i = Array.FindIndex(columns, c => string.Equals(c, d.Source, StringComparison.OrdinalIgnoreCase));
            return i < 0 ? null : row[i];
        }

        internal IEnumerable<object> ValuesOf(CubeDim d) =>
            rows.Select(r => ValueOf(d, r)).GroupBy(CubeDim.Key).Select(g => g.First()).OrderBy(CubeDim.Key);

        /// <summary>The rows every filter lets through.</summary>
        internal IEnumerable<object[]> Shown() => rows.Where(r => Dims.All.All(d => d.Shows(ValueOf(d, r))));

        internal double Sum(CubeFact fact, IEnumerable<object[]> part)
        {
            if (fact.Formula != "") return part.Any() ? new Formula(this, fact.Formula, part).Value() : 0; // an empty cell 0, as a sum's
            CubeBaseFact b = BaseFacts.All.FirstOrDefault(x => string.Equals(x.Name, fact.BaseFact, StringComparison.OrdinalIgnoreCase));
            if (fact.Algorithm == TxFactAlgorithm.xfam_COUNT || b == null || b.SourceAggregator == TxDatasetAggrID.xdsa_COUNT) return part.Count();
            int i = Array.FindIndex(columns, c => string.Equals(c, b.Source != "" ? b.Source : b.Name, StringComparison.OrdinalIgnoreCase));
            double s = 0;
            foreach (object[] r in part)
                if (i >= 0 && r[i] != null && !(r[i] is DBNull)) s += Convert.ToDouble(r[i], CultureInfo.InvariantCulture);
            return s;
        }

        /// <summary>
        /// A formula fact's value over a cell's rows, in the forms the code gives: fact names joined
        /// by + - * / (* and / first), each its value in the cell, and %Total(fact), the fact's grand
        /// total over the rows shown.
        /// </summary>
        private class Formula
        {
            private readonly Cube cube; private readonly string text; private readonly IEnumerable<object[]> part; private int at;
            internal Formula(Cube cube, string text, IEnumerable<object[]> part) { this.cube = cube; this.text = text; this.part = part; }
            internal double Value()
            {
                double v = Terms();
                if (at < text.Length) throw new FormatException("Formula not understood: " + text);
                return v;
            }
            private double Terms()
            {
                double v = Factors();
                while (Next('+') || Next('-')) v = text[at - 1] == '+' ? v + Factors() : v - Factors();
                return v;
            }
            private double Factors()
            {
                double v = Fact();
                while (Next('*') || Next('/')) v = text[at - 1] == '*' ? v * Fact() : v / Fact();
                return v;
            }
            private double Fact()
            {
                string name = Name();
                if (!string.Equals(name, "%Total", StringComparison.OrdinalIgnoreCase)) return cube.Sum(cube.Facts.Find(name), part);
                if (!Next('(')) throw new FormatException("Formula not understood: " + text);
                CubeFact total = cube.Facts.Find(Name());
                if (!Next(')')) throw new FormatException("Formula not understood: " + text);
                return cube.Sum(total, cube.Shown());
            }
            private string Name()
            {
                while (at < text.Length && text[at] == ' ') at++;
                int start = at;
                if (at < text.Length && text[at] == '%') at++;
                while (at < text.Length && (char.IsLetterOrDigit(text[at]) || text[at] == '_')) at++;
                return text.Substring(start, at - start);
            }
            private bool Next(char c)
            {
                while (at < text.Length && text[at] == ' ') at++;
                if (at >= text.Length || text[at] != c) return false;
                at++;
                return true;
            }
        }

        /// <summary>Reads a cube file written by Save: its facts, dimensions and rows.</summary>
        public void Load(string fileName)
        {
            BaseFacts.Clear(); Facts.Clear(); Dims.Clear(); rows.Clear();
            string part = "";
            bool header = false;
            foreach (string line in File.ReadAllLines(fileName, Encoding.UTF8))
            {
                if (line.StartsWith("[") && line.EndsWith("]")) { part = line.Trim('[', ']'); header = part != "cube" && part != "functions"; continue; }
                string[] f = line.Split('\t');
                if (part == "cube" && f[0] == "totals" && f.Length > 1) TotalsString = f[1];
                else if (part == "functions" && line != "") CalcContext.Functions.Add(line);
                else if (header) { header = false; if (part == "data") columns = f; }
                else if (part == "basefacts") BaseFacts.Add(f[0], f[1]).SourceAggregator = Parse<TxDatasetAggrID>(f[2]);
                else if (part == "facts")
                {
                    CubeFact c = (CubeFact)(f[3] != "" ? Facts.AddFormula(f[0], f[3]) : Facts.Add(f[0], f[1], Parse<TxFactAlgorithm>(f[2])));
                    c.Caption = f[4]; c.Appearance.Format = f[5]; c.Visible = f[6] == "True"; c.Enabled = f[7] == "True";
                    c.CountLevel = Parse<TxFactCountLevel>(f[8]);
                }
                else if (part == "dims")
                {
                    var d = Dims.Added(new CubeDim(this, f[0], f[1], Parse<TxOLAPFieldType>(f[2]), Parse<TxDimModifier>(f[3]), Parse<TxDimAxis>(f[4])));
                    d.MoveTo(d.Axis, int.Parse(f[5], CultureInfo.InvariantCulture));
                    d.Caption = f[6]; d.Width = int.Parse(f[7], CultureInfo.InvariantCulture);
                }
                else if (part == "data" && line != "") rows.Add(f.Take(columns.Length).Select(v => (object)(v == "" ? null : v)).ToArray());
            }
            // The split columns were written after the fields; they are computed again from the date.
            int fields = columns.Length - Dims.All.Count(d => d.Modifier != TxDimModifier.xmt_None);
            if (fields < columns.Length) { columns = columns.Take(fields).ToArray(); for (int i = 0; i < rows.Count; i++) rows[i] = rows[i].Take(fields).ToArray(); }
            Active = true;
        }

        private static T Parse<T>(string s) => s == "" ? default(T) : (T)Enum.Parse(typeof(T), s);
    }
}

namespace AxCCubeX4
{
    using CCubeX4;

    /// <summary>A cell position of the grid.</summary>
    public class GridCell { public int Row { get; set; } public int Col { get; set; } }

    /// <summary>One value tuple on an axis.</summary>
    public class GridSection
    {
        private readonly object[] values;
        private readonly int rows;
        internal GridSection(object[] values, int rows) { this.values = values; this.rows = rows; }
        public int CurrentWidth => values.Length;
        public object GetValue(int i) => i < values.Length ? values[i] : null; // a level collapsed by the drill-down has no value
        /// <summary>The section's point: its Cardinality is the number of values (dimensions) it holds.</summary>
        public IContourDatapoint Datapoint => new Point(values.Length);
        private class Point : IContourDatapoint { public Point(int n) { Cardinality = n; } public int Cardinality { get; } }
    }

    /// <summary>An axis of the grid: its dimensions and their distinct shown value tuples.</summary>
    public class GridAxis
    {
        private readonly AxContourCubeX grid;
        private readonly TxDimAxis axis;
        internal GridAxis(AxContourCubeX grid, TxDimAxis axis) { this.grid = grid; this.axis = axis; }
        private TxDimAxis Real => grid.Transposed ? (axis == TxDimAxis.xda_vertical ? TxDimAxis.xda_horizontal : TxDimAxis.xda_vertical) : axis;
        public List<CubeDim> Dims => grid.Cube.GetAxisDims(Real);
        public int Width => Dims.Count;
        public bool TreeMode { get; set; }
        private int? level;
        /// <summary>The deepest level shown (0: the top dimension only); unset, every level.</summary>
        public int DrillDownLevel { get => level ?? Width - 1; set { level = value; grid.Invalidate(); } }
        /// <summary>The dimensions down to the drill-down level: the axis shows their tuples.</summary>
        internal List<CubeDim> Shown => Dims.Take(DrillDownLevel + 1).ToList();
        /// <summary>The value the tuples are sorted by (SortGridByFact), or null.</summary>
        internal Func<object[], double> SortKey;
        internal List<object[]> Tuples()
        {
            var dims = Shown;
            var seen = new Dictionary<string, object[]>();
            foreach (object[] r in grid.Cube.Shown())
            {
                object[] t = dims.Select(d => grid.Cube.ValueOf(d, r)).ToArray();
                string k = string.Join("\u0001", t.Select(CubeDim.Key));
                if (!seen.ContainsKey(k)) seen[k] = t;
            }
            var list = seen.Values.ToList();
            list.Sort((a, b) => string.CompareOrdinal(string.Join("\u0001", a.Select(CubeDim.Key)), string.Join("\u0001", b.Select(CubeDim.Key))));
            return SortKey == null ? list : list.OrderBy(SortKey).ToList();
        }
        /// <summary>The tuples and, last, the totals section (no values: the whole axis) where the
        /// first dimension shows totals and the grid's are not switched off.</summary>
        private List<object[]> Sections() =>
            Width > 0 && !Dims[0].NoTotals && !grid.NoTotals && !grid.NoGrandTotals ? Tuples().Concat(new[] { new object[0] }).ToList() : Tuples();
        public int Length => Sections().Count;
        public GridSection GetSection(int i)
        {
            object[] t = Sections()[i];
            return new GridSection(t, grid.RowsOf(this, t).Count());
        }
    }

    /// <summary>A grid cell: its fact values.</summary>
    public class ViewCell
    {
        private readonly AxContourCubeX grid;
        private readonly IEnumerable<object[]> rows;
        internal ViewCell(AxContourCubeX grid, IEnumerable<object[]> rows) { this.grid = grid; this.rows = rows; }
        public string DisplayText(IGridFact fact)
        {
            var f = (CubeFact)fact;
            double v = grid.Cube.Sum(f, rows);
            if (double.IsNaN(v) || double.IsInfinity(v)) return v > 0 ? "#+INF" : "#FPERR"; // a formula divided by zero: the texts fexcel.pegaval reads
            return f.Appearance.Format != "" ? v.ToString(f.Appearance.Format) : v.ToString();
        }
    }

    /// <summary>Colours and font of a part of the grid (colours as RGB integers).</summary>
    public class GridStyle
    {
        public int FontColor { get; set; }
        public int BkColor { get; set; }
        public Font Font { get; set; }
        public string Text { get; set; } = "";
    }

    public partial class AxContourCubeX
    {
        private GridAxis hAxis, vAxis; // kept, so that what the code sets on an axis (DrillDownLevel, TreeMode) stays
        public GridAxis HAxis => hAxis ?? (hAxis = new GridAxis(this, TxDimAxis.xda_horizontal));
        public GridAxis VAxis => vAxis ?? (vAxis = new GridAxis(this, TxDimAxis.xda_vertical));
        public GridCell CurrentCell { get; } = new GridCell();
        private bool transposed;
        public bool Transposed { get => transposed; set { transposed = value; Invalidate(); } }
        public bool NoGrandTotals { get; set; }
        public bool NoTotals { get; set; }
        public GridStyle DimFilter { get; } = new GridStyle();
        public GridStyle DimTitleInactiveStyle { get; } = new GridStyle();
        public GridStyle DimTitleStyle { get; } = new GridStyle();
        public GridStyle DimValueStyle { get; } = new GridStyle();
        public GridStyle FactsHeading { get; } = new GridStyle();
        public GridStyle FactsList { get; } = new GridStyle();
        public GridStyle TitleSettings { get; } = new GridStyle();

        /// <summary>The visible facts of the cube.</summary>
        public List<IGridFact> VisibleFacts => Cube.Facts.All.Where(f => f.Visible).Cast<IGridFact>().ToList();

        internal IEnumerable<object[]> RowsOf(GridAxis axis, object[] tuple) => Matching(Cube.Shown(), axis.Shown, tuple);

        private IEnumerable<object[]> Matching(IEnumerable<object[]> rows, List<CubeDim> dims, object[] tuple) =>
            rows.Where(r => dims.Zip(tuple, (d, v) => CubeDim.Key(Cube.ValueOf(d, r)) == CubeDim.Key(v)).All(x => x)); // a totals section (no values) matches every row

        /// <summary>The cell of horizontal section col and vertical section row (the callers give the column first).</summary>
        public ViewCell GetViewCell(int col, int row)
        {
            var v = VAxis; var h = HAxis;
            IEnumerable<object[]> rows = Cube.Shown();
            if (v.Width > 0) rows = rows.Intersect(RowsOf(v, v.GetSection(row).Values()));
            if (h.Width > 0) rows = rows.Intersect(RowsOf(h, h.GetSection(col).Values()));
            return new ViewCell(this, rows.ToList());
        }

        public void CancelFactFiltering(TxDimAxis axis) { foreach (CubeDim d in Cube.Dims) d.Filter(TxFilterOperation.xfo_Reset); }
        /// <summary>Ends the sort of that kind (0 by row, 1 by column).</summary>
        public void CancelFactSorting(object kind)
        {
            (Convert.ToInt32(kind, CultureInfo.InvariantCulture) == 0 ? HAxis : VAxis).SortKey = null;
            Invalidate();
        }
        public void FilterGridByFact(params object[] args) { }

        /// <summary>
        /// Sorts by a fact's values, ascending: kind 0 (by row) the columns by their values in row
        /// `row`, 1 (by column) the rows by their values in column `col` (a column per horizontal
        /// section and visible fact). The row or column is held by its members.
        /// </summary>
        public void SortGridByFact(object kind, object col, object row)
        {
            bool byRow = Convert.ToInt32(kind, CultureInfo.InvariantCulture) == 0;
            int c = Convert.ToInt32(col, CultureInfo.InvariantCulture), r = Convert.ToInt32(row, CultureInfo.InvariantCulture);
            var facts = VisibleFacts;
            var fact = (CubeFact)facts[c % facts.Count];
            GridAxis sorted = byRow ? HAxis : VAxis, by = byRow ? VAxis : HAxis;
            var dims = by.Shown;
            object[] at = by.Width > 0 ? by.Tuples()[byRow ? r : c / facts.Count] : new object[0];
            sorted.SortKey = t => Cube.Sum(fact, Matching(Matching(Cube.Shown(), sorted.Shown, t), dims, at));
            Invalidate();
        }

        /// <summary>The grid as the reports write it: a head line (the row dimensions' captions, a column per horizontal section and visible fact), a line per row.</summary>
        internal List<List<string>> Table()
        {
            var v = VAxis.Tuples(); var h = HAxis.Tuples(); var facts = VisibleFacts;
            if (v.Count == 0) v.Add(new object[0]);
            if (h.Count == 0) h.Add(new object[0]);
            var table = new List<List<string>>();
            var head = VAxis.Shown.Select(d => d.Caption).ToList();
            foreach (var t in h) foreach (var f in facts) head.Add(string.Join(" ", t.Select(CubeDim.Key).Concat(new[] { f.Caption })).Trim());
            table.Add(head);
            for (int i = 0; i < v.Count; i++)
            {
                var line = v[i].Select(CubeDim.Key).ToList();
                for (int j = 0; j < h.Count; j++) foreach (var f in facts) line.Add(GetViewCell(j, i).DisplayText(f));
                table.Add(line);
            }
            return table;
        }

        /// <summary>Writes the grid (rows x columns x visible facts) to a file in the given format.</summary>
        public void ReportToFile(string fileName, string title, TxOlapReportType type)
        {
            var table = Table();
            var w = new StringBuilder();
            if (type == TxOlapReportType.xolaprpt_HTML || type == TxOlapReportType.xolaprpt_XLS)
            {
                w.Append("<html><head><meta charset=\"utf-8\"><title>").Append(Html(title)).Append("</title></head><body><table border=\"1\">");
                foreach (var l in table) w.Append("<tr>").Append(string.Concat(l.Select(c => "<td>" + Html(c) + "</td>"))).Append("</tr>");
                w.Append("</table></body></html>");
            }
            else
            {
                string sep = type == TxOlapReportType.xolaprpt_CSV ? ";" : "\t";
                foreach (var l in table) w.AppendLine(string.Join(sep, l));
            }
            File.WriteAllText(fileName, w.ToString(), new UTF8Encoding(false));
        }

        public void ExportToPDF(string fileName) => throw new NotSupportedException("ContourCube stand-in: no PDF writer");
        public void PrintCube(TxPrintReportFlags flags) => throw new NotSupportedException("ContourCube stand-in: no printing");

        private static string Html(string s) => System.Net.WebUtility.HtmlEncode(s ?? "");
    }

    internal static class SectionValues
    {
        internal static object[] Values(this GridSection s) => Enumerable.Range(0, s.CurrentWidth).Select(s.GetValue).ToArray();
    }
}
