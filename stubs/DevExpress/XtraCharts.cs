// Plain stand-in for the DevExpress.XtraCharts namespace (DevExpress WinForms suite, not served):
// a chart control holds its series, views, labels and diagram as the code sets them.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraCharts
{
    /// <summary>
    /// The chart types mostly hold what callers set, and only ChartControl acts on them. When it
    /// paints, it gathers its visible Series. When DataSource is a DataTable, DataView or DataSet
    /// and SeriesTemplate names existing columns, it also adds one series per distinct
    /// SeriesDataMember value. It then draws a pie from the first series, or bars and lines for all
    /// of them. SaveToFile and LoadFromFile round-trip the series, the template, the titles and two
    /// chart attributes as XML.
    /// </summary>
    public enum ResolveOverlappingMode { None, Default, HideOverlapped, JustifyAroundPoint, JustifyAllAroundPoint }

    public class ChartElement : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class SeriesLabelBase : ChartElement
    {
        public bool Visible { get; set; } = true;
        public Font Font { get; set; } = Control.DefaultFont;
        public Color TextColor { get; set; } = Color.Black;
        public bool LineVisible { get; set; }
        public DefaultBoolean LineVisibility { get; set; } = DefaultBoolean.Default;
        public ResolveOverlappingMode ResolveOverlappingMode { get; set; }
    }

    public class PointSeriesLabel : SeriesLabelBase { }
    public class BarSeriesLabel : SeriesLabelBase { }
    public class SideBySideBarSeriesLabel : BarSeriesLabel { }
    public class Bar3DSeriesLabel : SeriesLabelBase { }

    public class SeriesViewBase : ChartElement
    {
        public Color Color { get; set; }
    }

    /// <summary>A view drawn on an XY diagram, in one of its panes.</summary>
    public class XYDiagramSeriesViewBase : SeriesViewBase
    {
        public XYDiagramPane Pane { get; set; }
    }

    public class Marker : ChartElement
    {
        public bool Visible { get; set; } = true;
        public Color Color { get; set; }
    }

    public class SimpleMarker : Marker
    {
        public int Size { get; set; } = 8;
    }

    public class LineStyle : ChartElement
    {
        public int Thickness { get; set; } = 1;
        public System.Drawing.Drawing2D.DashStyle DashStyle { get; set; }
    }

    public class ExplodedSeriesPointCollection : Collection<SeriesPoint>
    {
        /// <summary>Explodes the point, or takes it back when it already is.</summary>
        public void ToggleExplodedState(SeriesPoint point) { if (Contains(point)) Remove(point); else Add(point); }
    }

    public class PieSeriesViewBase : SeriesViewBase
    {
        public ExplodedSeriesPointCollection ExplodedPoints { get; } = new ExplodedSeriesPointCollection();
    }

    public class PieSeriesView : PieSeriesViewBase { }

    public class LineSeriesView : XYDiagramSeriesViewBase
    {
        public Marker LineMarkerOptions { get; } = new SimpleMarker();
        public LineStyle LineStyle { get; } = new LineStyle();
        public DefaultBoolean MarkerVisibility { get; set; } = DefaultBoolean.Default;
    }
    public class BarSeriesView : XYDiagramSeriesViewBase { }
    public class SideBySideBarSeriesView : BarSeriesView { }
    public class Bar3DSeriesView : SeriesViewBase { }
    public class SideBySideBar3DSeriesView : Bar3DSeriesView { }

    public class SeriesPoint
    {
        public SeriesPoint() { }
        public SeriesPoint(object argument, params double[] values) { Argument = Convert.ToString(argument); Values = values; }
        public string Argument { get; set; }
        public double[] Values { get; set; } = new double[0];
        public object Tag { get; set; }
    }

    public class SeriesPointCollection : Collection<SeriesPoint>
    {
        public void AddRange(SeriesPoint[] points) { foreach (var p in points) Add(p); }
    }

    public class SeriesBase : ChartElement
    {
        public SeriesViewBase View { get; set; }
        public SeriesLabelBase Label { get; set; }
        public DefaultBoolean LabelsVisibility { get; set; } = DefaultBoolean.Default;
        public string ArgumentDataMember { get; set; }
        public List<string> ValueDataMembers { get; } = new List<string>();
        public PointOptions PointOptions { get; } = new PointOptions();
        public PointOptions LegendPointOptions { get; } = new PointOptions();
        public bool ShowInLegend { get; set; } = true;
        public ScaleType ArgumentScaleType { get; set; } = ScaleType.Auto;
        public DefaultBoolean ToolTipEnabled { get; set; } = DefaultBoolean.Default;
        public ViewType ViewType { get; set; }
        /// <summary>
        /// Here View becomes null and stays null until it is set, as it also does after the
        /// two-argument Series constructor, so drawing falls back on ViewType. In DevExpress,
        /// ChangeView puts a new view of the given type in place.
        /// </summary>
        public void ChangeView(ViewType viewType) { ViewType = viewType; View = null; }
    }

    public class Series : SeriesBase
    {
        public Series() { }
        public Series(string name, ViewType viewType) { Name = name; ViewType = viewType; }
        public string Name { get; set; }
        public SeriesPointCollection Points { get; } = new SeriesPointCollection();
        public object DataSource { get; set; }
        public bool Visible { get; set; } = true;
        public object Tag { get; set; }
    }

    public enum ViewType { Bar, StackedBar, FullStackedBar, SideBySideStackedBar, SideBySideFullStackedBar, Pie, Doughnut, Funnel, Point, Bubble, Line, StackedLine, FullStackedLine, StepLine, Spline, ScatterLine, SwiftPlot, Area, StepArea, SplineArea, StackedArea, StackedStepArea, StackedSplineArea, FullStackedArea, FullStackedSplineArea, FullStackedStepArea, RangeArea, Stock, CandleStick, SideBySideRangeBar, RangeBar, SideBySideGantt, Gantt, PolarPoint, PolarLine, PolarArea, RadarPoint, RadarLine, RadarArea, Bar3D, StackedBar3D, FullStackedBar3D, ManhattanBar, SideBySideStackedBar3D, SideBySideFullStackedBar3D, Pie3D, Doughnut3D, Funnel3D, Line3D, StackedLine3D, FullStackedLine3D, StepLine3D, Area3D, StackedArea3D, FullStackedArea3D, StepArea3D, Spline3D, SplineArea3D, StackedSplineArea3D, FullStackedSplineArea3D, RangeArea3D }

    public class SeriesCollection : Collection<Series>
    {
        public void AddRange(Series[] series) { foreach (var s in series) Add(s); }
    }

    public class AxisRange
    {
        public bool SideMarginsEnabled { get; set; }
        public ScrollingRange ScrollingRange { get; } = new ScrollingRange();
    }

    public class ScrollingRange
    {
        public bool SideMarginsEnabled { get; set; }
    }

    public enum PointView { Argument, Values, ArgumentAndValues, SeriesName, Undefined }

    public class PointOptions
    {
        public PointView PointView { get; set; } = PointView.Values;
    }

    /// <summary>The labels of an axis: angle, font and colour.</summary>
    public class AxisLabel : ChartElement
    {
        public int Angle { get; set; }
        public Font Font { get; set; } = Control.DefaultFont;
        public Color TextColor { get; set; } = Color.Black;
        public bool Visible { get; set; } = true;
    }

    public class XYDiagramPane : ChartElement
    {
        public XYDiagramPane() { }
        public XYDiagramPane(string name) { Name = name; }
        public string Name { get; set; }
    }

    public class XYDiagramPaneCollection : Collection<XYDiagramPane>
    {
    }

    public class ChartTitle : ChartElement
    {
        public string Text { get; set; }
        public Font Font { get; set; } = Control.DefaultFont;
        public Color TextColor { get; set; } = Color.Black;
        public bool Visible { get; set; } = true;
    }

    public class ChartTitleCollection : Collection<ChartTitle>
    {
        public void AddRange(ChartTitle[] titles) { foreach (var t in titles) Add(t); }
    }

    public class CrosshairOptions
    {
        public bool ShowCrosshairLabels { get; set; } = true;
    }

    public enum NumericFormat { General, Scientific, Fixed, Currency, Percent, Number }
    public enum ScaleType { Qualitative, Numerical, DateTime, Auto }
    public enum LegendAlignmentVertical { TopOutside, Top, Center, Bottom, BottomOutside }
    public enum LegendAlignmentHorizontal { LeftOutside, Left, Center, Right, RightOutside }

    public class NumericOptions
    {
        public NumericFormat Format { get; set; } = NumericFormat.General;
        public int Precision { get; set; } = 2;
    }

    public class RectangularBorder
    {
        public bool Visible { get; set; } = true;
        public int Thickness { get; set; } = 1;
        public Color Color { get; set; } = Color.Empty;
    }

    public class AxisBase : ChartElement
    {
        public NumericOptions NumericOptions { get; } = new NumericOptions();
        public AxisLabel Label { get; } = new AxisLabel();
        public AxisRange Range { get; } = new AxisRange();
        public string VisibleInPanesSerializable { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class Axis2D : AxisBase { }
    public class AxisX : Axis2D { }
    public class AxisY : Axis2D { }
    public class Axis3D : AxisBase { }

    public class Diagram : ChartElement { }

    public class XYDiagram2D : Diagram { }

    public class XYDiagram : XYDiagram2D
    {
        public XYDiagramPaneCollection Panes { get; } = new XYDiagramPaneCollection();
        public AxisX AxisX { get; } = new AxisX();
        public AxisY AxisY { get; } = new AxisY();
    }

    public class XYDiagram3D : Diagram
    {
        public Axis3D AxisX { get; } = new Axis3D();
        public Axis3D AxisY { get; } = new Axis3D();
        public string RotationMatrixSerializable { get; set; }
    }

    public class Legend : ChartElement
    {
        public string Name { get; set; }
        public double MaxHorizontalPercentage { get; set; } = 100;
        public DefaultBoolean Visibility { get; set; } = DefaultBoolean.Default;
        public bool Visible
        {
            get { return Visibility != DefaultBoolean.False; }
            set { Visibility = value ? DefaultBoolean.True : DefaultBoolean.False; }
        }
        public Font Font { get; set; } = Control.DefaultFont;
        public Color TextColor { get; set; } = Color.Black;
        public LegendAlignmentVertical AlignmentVertical { get; set; } = LegendAlignmentVertical.Top;
        public LegendAlignmentHorizontal AlignmentHorizontal { get; set; } = LegendAlignmentHorizontal.RightOutside;
    }

    public class SeriesTemplate : SeriesBase { }

    public class ChartControl : Control, ISupportInitialize
    {
        public ChartControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        /// <summary>The series to draw: the Series collection, then one series per SeriesDataMember value of the bound rows.</summary>
        internal List<KeyValuePair<SeriesBase, List<SeriesPoint>>> DrawnSeries()
        {
            var list = new List<KeyValuePair<SeriesBase, List<SeriesPoint>>>();
            foreach (var s in Series)
                if (s.Visible) list.Add(new KeyValuePair<SeriesBase, List<SeriesPoint>>(s, new List<SeriesPoint>(s.Points)));
            // Only the whole Table of a DataView is read, ignoring its filter and sort, and only
            // through SeriesTemplate. Each Series' own DataSource is never read, whereas
            // DevExpress binds a view's rows, lists and per-series sources.
            var table = dataSource as System.Data.DataTable ?? (dataSource as System.Data.DataView)?.Table
                ?? (dataSource as System.Data.DataSet)?.Tables.Cast<System.Data.DataTable>().FirstOrDefault();
            var t = SeriesTemplate;
            if (table != null && !string.IsNullOrEmpty(t.ArgumentDataMember) && t.ValueDataMembers.Count > 0
                && table.Columns.Contains(t.ArgumentDataMember) && table.Columns.Contains(t.ValueDataMembers[0]))
            {
                var bySeries = new Dictionary<string, List<SeriesPoint>>();
                var order = new List<string>();
                bool split = !string.IsNullOrEmpty(SeriesDataMember) && table.Columns.Contains(SeriesDataMember);
                foreach (System.Data.DataRow r in table.Rows)
                {
                    string key = split ? Convert.ToString(r[SeriesDataMember]) : "";
                    if (!bySeries.TryGetValue(key, out var pts)) { pts = new List<SeriesPoint>(); bySeries[key] = pts; order.Add(key); }
                    double v;
                    // Only the first value column is read, and text that fails to parse becomes 0.
                    // DevExpress reads every value member.
                    double.TryParse(Convert.ToString(r[t.ValueDataMembers[0]]), out v);
                    pts.Add(new SeriesPoint(r[t.ArgumentDataMember], v));
                }
                foreach (var key in order)
                    list.Add(new KeyValuePair<SeriesBase, List<SeriesPoint>>(new Series(key, t.ViewType) { View = t.View }, bySeries[key]));
            }
            return list;
        }

        private static readonly Color[] Palette = { Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Chocolate, Color.Teal, Color.SlateGray };

        /// <summary>Draws the series plainly: a pie for pie/doughnut views, lines for line/area views, bars otherwise.</summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            // Only the first value of each point is drawn, and a pie shows only the first series.
            // Titles, point labels, markers, axis options and the diagram are not drawn, all of
            // which DevExpress draws.
            base.OnPaint(e);
            var g = e.Graphics;
            var series = DrawnSeries();
            var args = new List<string>();
            double max = 0, min = 0;
            foreach (var s in series)
                foreach (var p in s.Value)
                {
                    if (!args.Contains(p.Argument)) args.Add(p.Argument);
                    double v = p.Values.Length > 0 ? p.Values[0] : 0;
                    max = Math.Max(max, v); min = Math.Min(min, v);
                }
            if (args.Count == 0) return;
            var area = new Rectangle(40, 10, Math.Max(1, Width - 50), Math.Max(1, Height - 40));
            var first = series[0].Key;
            bool pie = first.ViewType == ViewType.Pie || first.ViewType == ViewType.Doughnut || first.ViewType == ViewType.Pie3D || first.ViewType == ViewType.Doughnut3D;
            if (pie)
            {
                var pts = series[0].Value;
                double total = pts.Sum(p => p.Values.Length > 0 ? Math.Abs(p.Values[0]) : 0);
                if (total <= 0) return;
                int d = Math.Min(area.Width, area.Height);
                var box = new Rectangle(area.X, area.Y, d, d);
                float start = 0;
                for (int i = 0; i < pts.Count; i++)
                {
                    float sweep = (float)(360 * Math.Abs(pts[i].Values.Length > 0 ? pts[i].Values[0] : 0) / total);
                    using (var b = new SolidBrush(Palette[i % Palette.Length])) g.FillPie(b, box, start, sweep);
                    g.DrawString(pts[i].Argument, Font, Brushes.Black, box.Right + 5, box.Y + i * Font.Height);
                    start += sweep;
                }
                return;
            }
            double range = max - min;
            if (range <= 0) range = 1;
            Func<double, float> y = v => (float)(area.Bottom - (v - min) / range * area.Height);
            g.DrawLine(Pens.Gray, area.Left, area.Bottom, area.Right, area.Bottom);
            g.DrawLine(Pens.Gray, area.Left, area.Top, area.Left, area.Bottom);
            g.DrawString(max.ToString("G6"), Font, Brushes.Black, 0, area.Top);
            float slot = (float)area.Width / args.Count;
            for (int i = 0; i < args.Count; i++)
                g.DrawString(args[i], Font, Brushes.Black, new RectangleF(area.Left + i * slot, area.Bottom + 2, slot, Font.Height + 2));
            for (int si = 0; si < series.Count; si++)
            {
                var s = series[si];
                var color = Palette[si % Palette.Length];
                bool line = s.Key.View is LineSeriesView || s.Key.ViewType.ToString().Contains("Line") || s.Key.ViewType.ToString().Contains("Area") || s.Key.ViewType.ToString().Contains("Spline");
                var path = new List<PointF>();
                foreach (var p in s.Value)
                {
                    int i = args.IndexOf(p.Argument);
                    double v = p.Values.Length > 0 ? p.Values[0] : 0;
                    if (line) path.Add(new PointF(area.Left + (i + 0.5f) * slot, y(v)));
                    else
                    {
                        float w = slot * 0.8f / series.Count;
                        float x = area.Left + i * slot + slot * 0.1f + si * w;
                        float top = Math.Min(y(v), y(0)), h = Math.Abs(y(v) - y(0));
                        using (var b = new SolidBrush(color)) g.FillRectangle(b, x, top, Math.Max(1, w), Math.Max(1, h));
                    }
                }
                if (line && path.Count > 1) using (var pen = new Pen(color, 2)) g.DrawLines(pen, path.ToArray());
                var name = (s.Key as Series)?.Name;
                if (Legend.Visibility != DefaultBoolean.False && !string.IsNullOrEmpty(name))
                {
                    using (var b = new SolidBrush(color)) g.FillRectangle(b, area.Right - 90, area.Top + si * (Font.Height + 2), 10, 10);
                    g.DrawString(name, Font, Brushes.Black, area.Right - 76, area.Top + si * (Font.Height + 2) - 2);
                }
            }
        }
        public SeriesCollection Series { get; } = new SeriesCollection();
        public Series[] SeriesSerializable
        {
            get { var a = new Series[Series.Count]; Series.CopyTo(a, 0); return a; }
            set { Series.Clear(); if (value != null) Series.AddRange(value); }
        }
        public SeriesTemplate SeriesTemplate { get; } = new SeriesTemplate();
        public ChartTitleCollection Titles { get; } = new ChartTitleCollection();
        /// <summary>
        /// CrosshairOptions, RuntimeHitTesting, RuntimeSelection and ToolTipEnabled are held here
        /// but change nothing on screen.
        /// </summary>
        public CrosshairOptions CrosshairOptions { get; } = new CrosshairOptions();
        public bool RuntimeHitTesting { get; set; }
        public RectangularBorder BorderOptions { get; } = new RectangularBorder();
        public bool AutoBindingSettingsEnabled { get; set; } = true;
        public event HotTrackEventHandler ObjectSelected;
        /// <summary>A click on the chart raises ObjectSelected for it.</summary>
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            // Object is always the control itself and HitInfo stays empty. DevExpress hit-tests
            // the click and passes the element under it.
            ObjectSelected?.Invoke(this, new HotTrackEventArgs { Object = this });
        }
        public bool RuntimeSelection { get; set; }
        public DefaultBoolean ToolTipEnabled { get; set; } = DefaultBoolean.Default;
        public void RefreshData() { Invalidate(); }
        /// <summary>The chart as drawn, saved as an image file.</summary>
        public void ExportToImage(string path, System.Drawing.Imaging.ImageFormat format)
        {
            using (var bmp = new Bitmap(Math.Max(1, Width), Math.Max(1, Height)))
            {
                DrawToBitmap(bmp, new Rectangle(0, 0, bmp.Width, bmp.Height));
                bmp.Save(path, format);
            }
        }
        /// <summary>The palette and appearance names the chart has been given (its own).</summary>
        public string[] GetPaletteNames() => string.IsNullOrEmpty(PaletteName) ? new string[0] : new[] { PaletteName };
        /// <summary>
        /// Both name methods return only the chart's own name or none, while DevExpress lists every
        /// palette or appearance available.
        /// </summary>
        public string[] GetAppearanceNames() => string.IsNullOrEmpty(AppearanceName) ? new string[0] : new[] { AppearanceName };
        /// <summary>Saves the series (name, view, data members) and titles as XML.</summary>
        public void SaveToFile(string path)
        {
            // Colours, the diagram, the legend, points and view settings are not written, whereas
            // DevExpress saves the whole chart layout.
            var x = new System.Xml.Linq.XElement("Chart", new System.Xml.Linq.XAttribute("SeriesDataMember", SeriesDataMember ?? ""), new System.Xml.Linq.XAttribute("PaletteName", PaletteName ?? ""));
            var t = new System.Xml.Linq.XElement("SeriesTemplate", new System.Xml.Linq.XAttribute("ViewType", SeriesTemplate.ViewType), new System.Xml.Linq.XAttribute("ArgumentDataMember", SeriesTemplate.ArgumentDataMember ?? ""), new System.Xml.Linq.XAttribute("ValueDataMembers", string.Join("|", SeriesTemplate.ValueDataMembers)));
            x.Add(t);
            foreach (var s in Series)
                x.Add(new System.Xml.Linq.XElement("Series", new System.Xml.Linq.XAttribute("Name", s.Name ?? ""), new System.Xml.Linq.XAttribute("ViewType", s.ViewType), new System.Xml.Linq.XAttribute("ArgumentDataMember", s.ArgumentDataMember ?? ""), new System.Xml.Linq.XAttribute("ValueDataMembers", string.Join("|", s.ValueDataMembers))));
            foreach (var ti in Titles) x.Add(new System.Xml.Linq.XElement("Title", new System.Xml.Linq.XAttribute("Text", ti.Text ?? "")));
            x.Save(path);
        }
        /// <summary>Reads what SaveToFile wrote.</summary>
        public void LoadFromFile(string path)
        {
            var x = System.Xml.Linq.XElement.Load(path);
            SeriesDataMember = (string)x.Attribute("SeriesDataMember");
            PaletteName = (string)x.Attribute("PaletteName");
            Func<System.Xml.Linq.XElement, SeriesBase, SeriesBase> read = (e, s) =>
            {
                ViewType vt;
                if (Enum.TryParse((string)e.Attribute("ViewType"), out vt)) s.ViewType = vt;
                s.ArgumentDataMember = (string)e.Attribute("ArgumentDataMember");
                s.ValueDataMembers.Clear();
                foreach (var v in ((string)e.Attribute("ValueDataMembers") ?? "").Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries)) s.ValueDataMembers.Add(v);
                return s;
            };
            var te = x.Element("SeriesTemplate");
            if (te != null) read(te, SeriesTemplate);
            Series.Clear();
            foreach (var e in x.Elements("Series")) Series.Add((Series)read(e, new Series { Name = (string)e.Attribute("Name") }));
            Titles.Clear();
            foreach (var e in x.Elements("Title")) Titles.Add(new ChartTitle { Text = (string)e.Attribute("Text") });
            Invalidate();
        }
        public Diagram Diagram { get; set; }
        public Legend Legend { get; } = new Legend();
        public string PaletteName { get; set; }
        public string AppearanceNameSerializable { get; set; }
        public string AppearanceName
        {
            get { return AppearanceNameSerializable; }
            set { AppearanceNameSerializable = value; }
        }
        public object DataSource
        {
            get { return dataSource; }
            set { dataSource = value; Invalidate(); }
        }
        private object dataSource;
        /// <summary>Column whose values split the bound rows into series ("" or Nothing: one series).</summary>
        public string SeriesDataMember { get; set; }
        /// <summary>The chart's own data binding (held as set; not the control's WinForms bindings).</summary>
        public new object DataBindings { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>
        /// None of these four events is ever raised here. DevExpress raises them on hover, as
        /// series and points are drawn, and when bound data changes.
        /// </summary>
        public event HotTrackEventHandler ObjectHotTracked;
        public event CustomDrawSeriesEventHandler CustomDrawSeries;
        public event CustomDrawSeriesPointEventHandler CustomDrawSeriesPoint;
        public event EventHandler BoundDataChanged;
    }

    public class ChartHitInfo
    {
        public Series Series { get; set; }
        public SeriesPoint SeriesPoint { get; set; }
    }

    public class HotTrackEventArgs : EventArgs
    {
        public object Object { get; set; }
        public object AdditionalObject { get; set; }
        public ChartHitInfo HitInfo { get; } = new ChartHitInfo();
        public bool Cancel { get; set; }
    }
    public delegate void HotTrackEventHandler(object sender, HotTrackEventArgs e);

    public class DrawOptions
    {
        public Color Color { get; set; }
    }

    public enum FillMode { Empty, Solid, Gradient, Hatch }

    public class FillStyle2D
    {
        public FillMode FillMode { get; set; } = FillMode.Empty;
    }

    public class BarDrawOptions : DrawOptions
    {
        public FillStyle2D FillStyle { get; } = new FillStyle2D();
    }

    public class CustomDrawSeriesEventArgsBase : EventArgs
    {
        public Series Series { get; set; }
    }

    public class CustomDrawSeriesEventArgs : CustomDrawSeriesEventArgsBase
    {
        public DrawOptions SeriesDrawOptions { get; } = new DrawOptions();
        public DrawOptions LegendDrawOptions { get; } = new DrawOptions();
        public string LegendText { get; set; }
    }
    public delegate void CustomDrawSeriesEventHandler(object sender, CustomDrawSeriesEventArgs e);

    public class CustomDrawSeriesPointEventArgs : CustomDrawSeriesEventArgs
    {
        public SeriesPoint SeriesPoint { get; set; }
        public string LabelText { get; set; }
    }
    public delegate void CustomDrawSeriesPointEventHandler(object sender, CustomDrawSeriesPointEventArgs e);
}
