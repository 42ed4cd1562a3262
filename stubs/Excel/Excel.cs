// Stand-in for Microsoft Excel's COM automation (Microsoft.Office.Interop.Excel; Excel is not to
// be had here): the Application / Workbooks / Workbook / Worksheet / Range members the programs
// call, reached by New Excel.Application or CreateObject("Excel.Application"). The workbook is a
// real .xlsx written through ClosedXML: SaveAs writes it where asked; showing the application
// (Visible = True), as the code does to hand the sheet to the user, writes it to the temp folder
// (FullName tells where), and what the code puts in a shown workbook afterwards is written there too.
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
        public Worksheet ActiveSheet => ActiveWorkbook?.Worksheets[ActiveWorkbook.active];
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
                if (value) foreach (Workbook w in Workbooks) w.Show();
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
        public Workbook Add(object template = null) { var w = new Workbook(new XLWorkbook(), app); w.Worksheets.Add(); list.Add(w); if (app.Visible) w.Show(); return w; }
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
        internal object active = 1; // the sheet Worksheet.Activate made active
        private string shown; // the file that stands for the workbook on the screen
        /// <summary>Writes the workbook (as .xlsx content) under the name given, whatever its extension (e.g. .xls).</summary>
        public void SaveAs(object file, params object[] rest) { Write(Convert.ToString(file)); FullName = Convert.ToString(file); }
        /// <summary>Shows a new workbook: it is written to the temp folder.</summary>
        internal void Show() { if (FullName == null) SaveAs(shown = Path.Combine(Path.GetTempPath(), "excel_" + Guid.NewGuid().ToString("N") + ".xlsx")); }
        /// <summary>What the code put in a shown workbook is written to the file that shows it.</summary>
        internal void Changed() { if (shown != null && Application.Visible) Write(shown); }
        // through memory: ClosedXML reads the stream of an earlier save again, which a file stream closed has not
        private void Write(string file) { var m = new MemoryStream(); book.SaveAs(m); File.WriteAllBytes(file, m.ToArray()); }
        public void Save() { if (FullName != null) SaveAs(FullName); }
        public void Close(object saveChanges = null) { }
    }

    public class Sheets : IEnumerable
    {
        private readonly Workbook owner;
        internal Sheets(Workbook owner) { this.owner = owner; }
        public int Count => owner.book.Worksheets.Count;
        public Worksheet this[object index] =>
            new Worksheet(index is string s ? owner.book.Worksheet(s) : owner.book.Worksheet(Convert.ToInt32(index)), owner);
        public Worksheet Add() { var w = new Worksheet(owner.book.Worksheets.Add("Planilha" + (Count + 1)), owner); owner.Changed(); return w; }
        public IEnumerator GetEnumerator() { foreach (var w in owner.book.Worksheets) yield return new Worksheet(w, owner); }
    }

    public class Worksheet
    {
        internal readonly IXLWorksheet sheet;
        private readonly Workbook book;
        internal Worksheet(IXLWorksheet sheet, Workbook book) { this.sheet = sheet; this.book = book; }
        public string Name { get => sheet.Name; set { sheet.Name = value; book.Changed(); } }
        public Range Cells => new Range(sheet, null, book);
        public Columns Columns => new Columns(sheet, book);
        public void Activate() { book.active = sheet.Name; }
    }

    public class Columns
    {
        private readonly IXLWorksheet sheet;
        private readonly Workbook book;
        internal Columns(IXLWorksheet sheet, Workbook book) { this.sheet = sheet; this.book = book; }
        public void AutoFit() { sheet.Columns().AdjustToContents(); book.Changed(); }
    }

    public class Font
    {
        private readonly IXLCell cell;
        private readonly Workbook book;
        internal Font(IXLCell cell, Workbook book) { this.cell = cell; this.book = book; }
        public bool Bold { get => cell.Style.Font.Bold; set { cell.Style.Font.Bold = value; book.Changed(); } }
    }

    /// <summary>The sheet's cells (Cells(row, col) gives one) or one cell.</summary>
    public class Range
    {
        private readonly IXLWorksheet sheet;
        private readonly IXLCell cell;
        private readonly Workbook book;
        internal Range(IXLWorksheet sheet, IXLCell cell, Workbook book) { this.sheet = sheet; this.cell = cell; this.book = book; }
        public object this[object row, object col]
        {
            get => new Range(sheet, sheet.Cell(Convert.ToInt32(row), Convert.ToInt32(col)), book);
            set => new Range(sheet, sheet.Cell(Convert.ToInt32(row), Convert.ToInt32(col)), book).Value = value is Range r ? r.Value : value;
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
                book.Changed();
            }
        }
        public Font Font => new Font(cell, book);
        public object NumberFormat { get => cell.Style.NumberFormat.Format; set { cell.Style.NumberFormat.Format = Convert.ToString(value); book.Changed(); } }
    }
}
