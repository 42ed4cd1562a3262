// Stand-in for Microsoft Excel's COM automation (Microsoft.Office.Interop.Excel; Excel is not to
// be had here): the Application / Workbooks / Workbook / Worksheet / Range members the programs
// call, reached by New Excel.Application or CreateObject("Excel.Application"). The workbook is a
// real .xlsx written through ClosedXML: SaveAs writes it where asked; showing the application
// (Visible = True), as the code does to hand the sheet to the user, writes it to the temp folder
// (FullName tells where).
using System;
using System.Collections;
using System.IO;
using System.Runtime.InteropServices;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>Excel's own Application member (the application itself), as the code reaches it.</summary>
    public abstract class _Application
    {
        public Application Application => (Application)this;
    }

    [ProgId("Excel.Application")]
    public class Application : _Application
    {
        private bool visible;
        public Application() { Workbooks = new Workbooks(this); }
        public Workbooks Workbooks { get; }
        public Workbook ActiveWorkbook => Workbooks.Count > 0 ? Workbooks[Workbooks.Count] : null;
        public Worksheet ActiveSheet => ActiveWorkbook?.Worksheets[1];
        public Range Cells => ActiveSheet.Cells;
        public bool DisplayAlerts { get; set; }
        public bool IgnoreRemoteRequests { get; set; }
        public Window ActiveWindow => new Window(this);
        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (value) foreach (Workbook w in Workbooks) if (w.FullName == null) w.SaveAs(Path.Combine(Path.GetTempPath(), "excel_" + Guid.NewGuid().ToString("N") + ".xlsx"));
            }
        }
        public void Quit() { Workbooks.Close(); }
    }

    /// <summary>The window of the active workbook; closing it closes the workbook.</summary>
    public class Window
    {
        private readonly Application app;
        internal Window(Application app) { this.app = app; }
        public void Close(object saveChanges = null) { app.Workbooks.Close(); }
    }

    public class Workbooks : IEnumerable
    {
        private readonly Application app;
        private readonly ArrayList list = new ArrayList();
        internal Workbooks(Application app) { this.app = app; }
        public int Count => list.Count;
        public Workbook this[object index] => (Workbook)list[Convert.ToInt32(index) - 1];
        public Workbook Add(object template = null) { var w = new Workbook(new XLWorkbook(), app); w.Worksheets.Add(); list.Add(w); return w; }
        public Workbook Open(string file) { var w = new Workbook(new XLWorkbook(file), app) { FullName = file }; list.Add(w); return w; }
        public void Close() { list.Clear(); }
        public IEnumerator GetEnumerator() => list.GetEnumerator();
    }

    public class Workbook
    {
        internal readonly XLWorkbook book;
        internal Workbook(XLWorkbook book, Application app) { this.book = book; Application = app; Worksheets = new Sheets(this); }
        public Application Application { get; }
        public Sheets Worksheets { get; }
        public Sheets Sheets => Worksheets;
        public string FullName { get; internal set; }
        /// <summary>Writes the workbook (as .xlsx content) under the name given, whatever its extension (e.g. .xls).</summary>
        public void SaveAs(object file, params object[] rest) { using (var s = File.Create(Convert.ToString(file))) book.SaveAs(s); FullName = Convert.ToString(file); }
        public void Save() { if (FullName != null) SaveAs(FullName); }
        public void Close(object saveChanges = null) { }
    }

    public class Sheets : IEnumerable
    {
        private readonly Workbook owner;
        internal Sheets(Workbook owner) { this.owner = owner; }
        public int Count => owner.book.Worksheets.Count;
        public Worksheet this[object index] =>
            new Worksheet(index is string s ? owner.book.Worksheet(s) : owner.book.Worksheet(Convert.ToInt32(index)));
        public Worksheet Add() => new Worksheet(owner.book.Worksheets.Add("Planilha" + (Count + 1)));
        public IEnumerator GetEnumerator() { foreach (var w in owner.book.Worksheets) yield return new Worksheet(w); }
    }

    public class Worksheet
    {
        internal readonly IXLWorksheet sheet;
        internal Worksheet(IXLWorksheet sheet) { this.sheet = sheet; }
        public string Name { get => sheet.Name; set => sheet.Name = value; }
        public Range Cells => new Range(sheet, null);
        public Columns Columns => new Columns(sheet);
    }

    public class Columns
    {
        private readonly IXLWorksheet sheet;
        internal Columns(IXLWorksheet sheet) { this.sheet = sheet; }
        public void AutoFit() { sheet.Columns().AdjustToContents(); }
    }

    public class Font
    {
        private readonly IXLCell cell;
        internal Font(IXLCell cell) { this.cell = cell; }
        public bool Bold { get => cell.Style.Font.Bold; set => cell.Style.Font.Bold = value; }
    }

    /// <summary>The sheet's cells (Cells(row, col) gives one) or one cell.</summary>
    public class Range
    {
        private readonly IXLWorksheet sheet;
        private readonly IXLCell cell;
        internal Range(IXLWorksheet sheet, IXLCell cell) { this.sheet = sheet; this.cell = cell; }
        public object this[object row, object col]
        {
            get => new Range(sheet, sheet.Cell(Convert.ToInt32(row), Convert.ToInt32(col)));
            set => new Range(sheet, sheet.Cell(Convert.ToInt32(row), Convert.ToInt32(col))).Value = value is Range r ? r.Value : value;
        }
        public object Value
        {
            get => cell.Value;
            set
            {
                if (value == null || value is DBNull) cell.Value = "";
                else if (value is DateTime d) cell.Value = d;
                else if (value is bool b) cell.Value = b;
                else if (value is IConvertible && !(value is string)) cell.Value = Convert.ToDouble(value);
                else cell.Value = Convert.ToString(value);
            }
        }
        public Font Font => new Font(cell);
        public object NumberFormat { get => cell.Style.NumberFormat.Format; set => cell.Style.NumberFormat.Format = Convert.ToString(value); }
    }
}
