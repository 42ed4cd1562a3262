// Plain stand-in for the DevExpress.XtraBars.Docking2010.Views.Widget namespace (DevExpress WinForms
// suite, not served): a widget view lays its documents out in stack groups (columns, whose widths
// follow their Star lengths), each document a captioned tile of its Height, top to bottom; hidden
// controls leave no gap. The layout is saved as XML.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    public enum LengthUnitType { Pixel, Star, Auto }

    public class Length
    {
        public LengthUnitType UnitType { get; set; } = LengthUnitType.Star;
        public double UnitValue { get; set; } = 1;
    }

    public class Document : BaseDocument
    {
        public int Height { get; set; } = 160;
        public StackGroup Parent { get; internal set; }
    }

    public class StackGroup
    {
        public Length Length { get; } = new Length();
        public Collection<Document> Items { get; } = new Collection<Document>();
    }

    public class StackGroupCollection : Collection<StackGroup>
    {
        public void AddRange(StackGroup[] groups)
        {
            foreach (var g in groups) if (g != null) Add(g);
        }
    }

    public class WidgetViewController
    {
        private readonly WidgetView view;
        internal WidgetViewController(WidgetView view) { this.view = view; }

        public bool Dock(Document document, StackGroup group)
        {
            if (document == null || group == null) return false;
            document.Parent?.Items.Remove(document);
            group.Items.Add(document);
            document.Parent = group;
            view.Relayout();
            return true;
        }
    }

    public class WidgetView : BaseView
    {
        private const int Gap = 6, CaptionHeight = 20;

        public WidgetView() { Controller = new WidgetViewController(this); }

        public StackGroupCollection StackGroups { get; } = new StackGroupCollection();
        public WidgetViewController Controller { get; }

        /// <summary>Raised when the user ends dragging a document.</summary>
        public event EventHandler EndDragging;
        protected virtual void OnEndDragging() { EndDragging?.Invoke(this, EventArgs.Empty); }

        protected override BaseDocument CreateDocument(Control control) { return new Document(); }

        internal void Relayout() { Host.PerformLayout(); }

        private double Width(StackGroup g, double total, double stars)
        {
            if (g.Length.UnitType == LengthUnitType.Pixel) return g.Length.UnitValue;
            return stars > 0 ? total * g.Length.UnitValue / stars : 0;
        }

        protected internal override void Arrange(ScrollableControl host)
        {
            double pixels = StackGroups.Where(g => g.Length.UnitType == LengthUnitType.Pixel).Sum(g => g.Length.UnitValue);
            double stars = StackGroups.Where(g => g.Length.UnitType != LengthUnitType.Pixel).Sum(g => g.Length.UnitValue);
            double total = Math.Max(0, host.ClientSize.Width - Gap * (StackGroups.Count + 1) - pixels);
            double x = Gap;
            foreach (var g in StackGroups)
            {
                int w = (int)Width(g, total, stars);
                int y = Gap + host.AutoScrollPosition.Y;
                foreach (var d in g.Items)
                {
                    if (d.Control == null || !d.Control.Visible) continue;
                    d.Control.SetBounds((int)x + host.AutoScrollPosition.X, y + CaptionHeight, w, Math.Max(1, d.Height - CaptionHeight));
                    y += d.Height + Gap;
                }
                x += w + Gap;
            }
        }

        protected internal override void PaintCaptions(Graphics g, Font font)
        {
            foreach (var group in StackGroups)
                foreach (var d in group.Items)
                {
                    if (d.Control == null || !d.Control.Visible) continue;
                    var r = new Rectangle(d.Control.Left, d.Control.Top - CaptionHeight, d.Control.Width, CaptionHeight);
                    g.FillRectangle(SystemBrushes.ControlDark, r);
                    TextRenderer.DrawText(g, d.Caption ?? "", font, r, SystemColors.ControlLightLight,
                        TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                }
        }

        public override void SaveLayoutToXml(string xmlFile)
        {
            var xml = new XElement("WidgetView",
                StackGroups.Select((g, i) => new XElement("StackGroup",
                    new XAttribute("Index", i),
                    new XAttribute("UnitType", g.Length.UnitType),
                    new XAttribute("UnitValue", g.Length.UnitValue),
                    g.Items.Select(d => new XElement("Document",
                        new XAttribute("ControlName", d.ControlName ?? ""),
                        new XAttribute("Caption", d.Caption ?? ""),
                        new XAttribute("Height", d.Height))))));
            xml.Save(xmlFile);
        }
    }
}
