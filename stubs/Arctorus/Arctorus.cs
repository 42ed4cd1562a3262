// Stand-in for Arctorus.Documents (a commercial PowerPoint library; not served): the document,
// pages, picture shapes and exporter form_power builds. The library's licence check refuses
// every licence file (no key is made). Save and Export write a real .pptx through
// DocumentFormat.OpenXml (Pptx.cs): a slide per page with its pictures at their bounds (points),
// the page size given (SizePt, or SizePx from the exporter's callback) and the keywords.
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
            PptxFile.Write(this, output);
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
            PptxFile.Merge(template, output, pictures, callback);
        }
    }
}

namespace Arctorus.Documents.Pptx.Image { }
