/*
 * Builds one-page test PDFs with PdfSharp and reads back their page widths, the only property the
 * merge tests compare: Make gives each page a chosen width so pages can be told apart, and
 * PageWidths lists the widths in page order.
 */
using System;
using System.Collections.Generic;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace CSharpLibraries.Tests
{
    static class Pdfs
    {
        /// <summary>A one-page PDF whose page has the given width (points), so pages can be told apart.</summary>
        public static string Make(string path, double width)
        {
            using (var doc = new PdfDocument())
            {
                PdfPage page = doc.AddPage();
                page.Width = XUnit.FromPoint(width);
                using (XGraphics g = XGraphics.FromPdfPage(page))
                    g.DrawRectangle(XBrushes.SteelBlue, 20, 20, 100, 60);
                doc.Save(path);
            }
            return path;
        }

        public static List<double> PageWidths(string path)
        {
            var widths = new List<double>();
            using (PdfDocument doc = PdfReader.Open(path, PdfDocumentOpenMode.Import))
                foreach (PdfPage page in doc.Pages)
                    widths.Add(Math.Round(page.Width.Point));
            return widths;
        }
    }
}
