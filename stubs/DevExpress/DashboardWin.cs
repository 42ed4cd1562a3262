// Plain stand-in for the DevExpress.DashboardWin namespace (DevExpress WinForms suite, not
// served): the dashboard designer is a Panel holding the settings the code gives it.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.XtraBars;

namespace DevExpress.DashboardWin
{
    public enum DashboardPrintingFilterState { None, Header, SeparatePage }

    public class DashboardPrintingFontInfo
    {
        public string Name { get; set; }
        public byte GdiCharSet { get; set; }
    }

    public class DashboardPrintingDocumentContentOptions
    {
        public DashboardPrintingFilterState FilterState { get; set; }
    }

    public class DashboardPrintingOptions
    {
        public DashboardPrintingFontInfo FontInfo { get; } = new DashboardPrintingFontInfo();
        public DashboardPrintingDocumentContentOptions DocumentContentOptions { get; } = new DashboardPrintingDocumentContentOptions();
    }

    /// <summary>Shows a dashboard: each item's control is the child named after its component name.</summary>
    public class DashboardDesigner : Panel, DevExpress.DashboardWin.Native.IUnderlyingControlProvider
    {
        public DevExpress.DashboardCommon.Dashboard Dashboard { get; set; } = new DevExpress.DashboardCommon.Dashboard();
        public DevExpress.DashboardCommon.DashboardDataSource SelectedDataSource { get; set; }
        public DevExpress.DashboardCommon.DashboardItem SelectedDashboardItem { get; set; }
        public void LoadDashboard(string path) { var d = new DevExpress.DashboardCommon.Dashboard(); d.LoadFromXml(path); Dashboard = d; }
        public Control GetUnderlyingControl(DevExpress.DashboardCommon.DashboardItem item) => item == null ? null : Controls[item.ComponentName];
        public object CustomDBSchemaProvider { get; set; }
        public object MenuManager { get; set; }
        public DashboardPopupMenu PopupMenu { get; set; }
        public DashboardPrintingOptions PrintingOptions { get; } = new DashboardPrintingOptions();
        /// <summary>
        /// The stub ignores PrintingOptions and writes a one-page PDF that holds a JPEG snapshot of
        /// the panel as it is drawn. DevExpress builds the export through its printing engine
        /// instead, so layout and content differ from the real output.
        /// </summary>
        public void ExportToPdf(string path) => DashboardPdf.Write(this, path);
        public DashboardActionOnClose ActionOnClose { get; set; }
    }

    public enum DashboardActionOnClose { Prompt, Discard, Save }

    public class DashboardViewer : Panel, DevExpress.DashboardWin.Native.IUnderlyingControlProvider
    {
        public DevExpress.DashboardCommon.Dashboard Dashboard { get; set; } = new DevExpress.DashboardCommon.Dashboard();
        public Control GetUnderlyingControl(DevExpress.DashboardCommon.DashboardItem item) => item == null ? null : Controls[item.ComponentName];
        public void ExportToPdf(string path) => DashboardPdf.Write(this, path);
    }

    /// <summary>Writes a control as it is drawn into a one-page PDF (the image as JPEG).</summary>
    internal static class DashboardPdf
    {
        public static void Write(Control control, string path)
        {
            int w = Math.Max(control.Width, 1), h = Math.Max(control.Height, 1);
            byte[] jpeg;
            using (var bmp = new System.Drawing.Bitmap(w, h))
            using (var ms = new System.IO.MemoryStream())
            {
                control.DrawToBitmap(bmp, new System.Drawing.Rectangle(0, 0, w, h));
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg);
                jpeg = ms.ToArray();
            }
            var content = System.Text.Encoding.ASCII.GetBytes($"q {w} 0 0 {h} 0 0 cm /Im0 Do Q");
            var objs = new System.Collections.Generic.List<byte[]>();
            var enc = System.Text.Encoding.ASCII;
            objs.Add(enc.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"));
            objs.Add(enc.GetBytes("<< /Type /Pages /Kids [3 0 R] /Count 1 >>"));
            objs.Add(enc.GetBytes($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {w} {h}] /Resources << /XObject << /Im0 4 0 R >> >> /Contents 5 0 R >>"));
            objs.Add(Concat(enc.GetBytes($"<< /Type /XObject /Subtype /Image /Width {w} /Height {h} /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length {jpeg.Length} >>\nstream\n"), jpeg, enc.GetBytes("\nendstream")));
            objs.Add(Concat(enc.GetBytes($"<< /Length {content.Length} >>\nstream\n"), content, enc.GetBytes("\nendstream")));
            using (var f = new System.IO.FileStream(path, System.IO.FileMode.Create))
            {
                var offsets = new long[objs.Count];
                var head = enc.GetBytes("%PDF-1.4\n");
                f.Write(head, 0, head.Length);
                for (int i = 0; i < objs.Count; i++)
                {
                    offsets[i] = f.Position;
                    var b = Concat(enc.GetBytes($"{i + 1} 0 obj\n"), objs[i], enc.GetBytes("\nendobj\n"));
                    f.Write(b, 0, b.Length);
                }
                long xref = f.Position;
                var sb = new System.Text.StringBuilder($"xref\n0 {objs.Count + 1}\n0000000000 65535 f \n");
                foreach (var o in offsets) sb.Append(o.ToString("D10")).Append(" 00000 n \n");
                sb.Append($"trailer\n<< /Size {objs.Count + 1} /Root 1 0 R >>\nstartxref\n{xref}\n%%EOF\n");
                var t = enc.GetBytes(sb.ToString());
                f.Write(t, 0, t.Length);
            }
        }

        private static byte[] Concat(params byte[][] parts)
        {
            var ms = new System.IO.MemoryStream();
            foreach (var p in parts) ms.Write(p, 0, p.Length);
            return ms.ToArray();
        }
    }

    public class DashboardPopupMenu : PopupMenu
    {
        public DashboardPopupMenu() { }
        public DashboardPopupMenu(IContainer container) : base(container) { }
    }
}
