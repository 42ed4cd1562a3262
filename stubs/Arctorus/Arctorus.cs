// Stand-in for Arctorus.Documents (a commercial PowerPoint library; not served): the document,
// pages, picture shapes and exporter form_power builds. The library's licence check refuses
// every licence file (no key is made), and writing a .pptx is not in the stand-in: Save and
// Export raise NotSupportedException, which form_power shows through its own error path.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;

namespace Arctorus.Documents
{
    public enum ExportType { Pptx }

    public class License
    {
        public void SetLicense(string file)
        {
            throw new InvalidOperationException("Arctorus.Documents: licence refused (" + file + ")");
        }
    }

    public class PageSize
    {
        public SizeF SizePx { get; set; }
        public SizeF SizePt { get; set; }
    }

    public class DocumentProperties
    {
        public string Keywords { get; set; }
    }

    public class Shape
    {
        public RectangleF Bounds { get; set; }
        public static Picture CreatePicture() { return new Picture(); }
    }

    public class Picture : Shape
    {
        public byte[] Data { get; private set; }
        public void FromStream(Stream s)
        {
            var m = new MemoryStream();
            s.CopyTo(m);
            Data = m.ToArray();
        }
    }

    public class Page
    {
        public List<Shape> Shapes { get; } = new List<Shape>();
    }

    public class Document
    {
        public Document() { Pages.Add(new Page()); }
        public List<Page> Pages { get; } = new List<Page>();
        public Page FirstPage => Pages[0];
        public PageSize PageSize { get; } = new PageSize();
        public DocumentProperties DocumentProperties { get; } = new DocumentProperties();
        public Page CreatePage() { var p = new Page(); Pages.Add(p); return p; }
        public void Save(ExportType type, Stream output)
        {
            throw new NotSupportedException("Arctorus.Documents stand-in: writing " + type + " is not available");
        }
    }

    public delegate bool DocumentCallback(Document doc);

    public class ImageExporter
    {
        private readonly Dictionary<int, List<Picture>> pictures = new Dictionary<int, List<Picture>>();
        public void Add(int page, Picture picture)
        {
            if (!pictures.ContainsKey(page)) pictures[page] = new List<Picture>();
            pictures[page].Add(picture);
        }
        public void Export(Stream template, Stream output, DocumentCallback callback)
        {
            throw new NotSupportedException("Arctorus.Documents stand-in: writing Pptx is not available");
        }
    }
}

namespace Arctorus.Documents.Pptx.Image { }
