// Stand-in for Arctorus.Documents (see Arctorus.cs): the .pptx writing, handed on to
// DocumentFormat.OpenXml (served). A new presentation gets one slide master, a blank layout and a
// theme, then a slide per page holding its pictures; a template gets the queued pictures on its
// slides (slides added on its first layout where it has fewer).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using P = DocumentFormat.OpenXml.Presentation;

namespace Arctorus.Documents
{
    internal static class PptxFile
    {
        const string Ns = "xmlns:a=\"http://schemas.openxmlformats.org/drawingml/2006/main\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\" xmlns:p=\"http://schemas.openxmlformats.org/presentationml/2006/main\"";
        const string Tree = "<p:nvGrpSpPr><p:cNvPr id=\"1\" name=\"\"/><p:cNvGrpSpPr/><p:nvPr/></p:nvGrpSpPr><p:grpSpPr/>";
        const long EmuPt = 12700, EmuPx = 9525;

        static void Feed(OpenXmlPart part, string xml)
        {
            using (var m = new MemoryStream(Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"UTF-8\" standalone=\"yes\"?>" + xml)))
                part.FeedData(m);
        }

        static string Theme()
        {
            var sys = "<a:dk1><a:sysClr val=\"windowText\" lastClr=\"000000\"/></a:dk1><a:lt1><a:sysClr val=\"window\" lastClr=\"FFFFFF\"/></a:lt1>";
            var cores = string.Concat(new[] { "dk2:44546A", "lt2:E7E6E6", "accent1:4472C4", "accent2:ED7D31", "accent3:A5A5A5", "accent4:FFC000", "accent5:5B9BD5", "accent6:70AD47", "hlink:0563C1", "folHlink:954F72" }
                .Select(c => c.Split(':')).Select(c => $"<a:{c[0]}><a:srgbClr val=\"{c[1]}\"/></a:{c[0]}>"));
            var fonte = "<a:latin typeface=\"Calibri\"/><a:ea typeface=\"\"/><a:cs typeface=\"\"/>";
            var cheio = "<a:solidFill><a:schemeClr val=\"phClr\"/></a:solidFill>";
            var linha = "<a:ln w=\"6350\"><a:solidFill><a:schemeClr val=\"phClr\"/></a:solidFill></a:ln>";
            var efeito = "<a:effectStyle><a:effectLst/></a:effectStyle>";
            return $"<a:theme xmlns:a=\"http://schemas.openxmlformats.org/drawingml/2006/main\" name=\"Office\"><a:themeElements>" +
                $"<a:clrScheme name=\"Office\">{sys}{cores}</a:clrScheme>" +
                $"<a:fontScheme name=\"Office\"><a:majorFont>{fonte}</a:majorFont><a:minorFont>{fonte}</a:minorFont></a:fontScheme>" +
                $"<a:fmtScheme name=\"Office\"><a:fillStyleLst>{cheio}{cheio}{cheio}</a:fillStyleLst><a:lnStyleLst>{linha}{linha}{linha}</a:lnStyleLst>" +
                $"<a:effectStyleLst>{efeito}{efeito}{efeito}</a:effectStyleLst><a:bgFillStyleLst>{cheio}{cheio}{cheio}</a:bgFillStyleLst></a:fmtScheme>" +
                "</a:themeElements></a:theme>";
        }

        static ImagePartType Tipo(byte[] d)
        {
            if (d.Length > 3 && d[0] == 0x89 && d[1] == 'P') return ImagePartType.Png;
            if (d.Length > 2 && d[0] == 0xFF && d[1] == 0xD8) return ImagePartType.Jpeg;
            if (d.Length > 2 && d[0] == 'G' && d[1] == 'I') return ImagePartType.Gif;
            return ImagePartType.Bmp;
        }

        /// <summary>The pictures added to a slide's shape tree, each an image part of the slide.</summary>
        static string Figuras(SlidePart slide, IEnumerable<Picture> pictures, int primeiro)
        {
            var sb = new StringBuilder();
            int id = primeiro;
            foreach (var pic in pictures)
            {
                var img = slide.AddImagePart(Tipo(pic.Data));
                using (var m = new MemoryStream(pic.Data)) img.FeedData(m);
                RectangleF b = pic.Bounds;
                sb.Append($"<p:pic><p:nvPicPr><p:cNvPr id=\"{id}\" name=\"Picture {id}\"/><p:cNvPicPr><a:picLocks noChangeAspect=\"1\"/></p:cNvPicPr><p:nvPr/></p:nvPicPr>" +
                    $"<p:blipFill><a:blip r:embed=\"{slide.GetIdOfPart(img)}\"/><a:stretch><a:fillRect/></a:stretch></p:blipFill>" +
                    $"<p:spPr><a:xfrm><a:off x=\"{(long)(b.X * EmuPt)}\" y=\"{(long)(b.Y * EmuPt)}\"/><a:ext cx=\"{(long)(b.Width * EmuPt)}\" cy=\"{(long)(b.Height * EmuPt)}\"/></a:xfrm><a:prstGeom prst=\"rect\"><a:avLst/></a:prstGeom></p:spPr></p:pic>");
                id++;
            }
            return sb.ToString();
        }

        static string Slide(SlidePart slide, IEnumerable<Picture> pictures) =>
            $"<p:sld {Ns}><p:cSld><p:spTree>{Tree}{Figuras(slide, pictures, 2)}</p:spTree></p:cSld><p:clrMapOvr><a:masterClrMapping/></p:clrMapOvr></p:sld>";

        static void Tamanho(P.Presentation pres, long cx, long cy)
        {
            if (cx <= 0 || cy <= 0) return;
            if (pres.SlideSize == null) pres.SlideSize = new P.SlideSize();
            pres.SlideSize.Cx = (int)cx;
            pres.SlideSize.Cy = (int)cy;
            pres.SlideSize.Type = null;
        }

        /// <summary>Document.Save: a new presentation of the document's pages.</summary>
        public static void Write(Document doc, Stream output)
        {
            using (var pkg = PresentationDocument.Create(output, PresentationDocumentType.Presentation))
            {
                var pres = pkg.AddPresentationPart();
                var master = pres.AddNewPart<SlideMasterPart>("rId1");
                var layout = master.AddNewPart<SlideLayoutPart>("rId1");
                layout.AddPart(master, "rId1");
                var theme = master.AddNewPart<ThemePart>("rId2");
                pres.AddPart(theme, "rId2");
                Feed(theme, Theme());
                Feed(layout, $"<p:sldLayout {Ns} type=\"blank\" preserve=\"1\"><p:cSld name=\"Blank\"><p:spTree>{Tree}</p:spTree></p:cSld><p:clrMapOvr><a:masterClrMapping/></p:clrMapOvr></p:sldLayout>");
                Feed(master, $"<p:sldMaster {Ns}><p:cSld><p:spTree>{Tree}</p:spTree></p:cSld>" +
                    "<p:clrMap bg1=\"lt1\" tx1=\"dk1\" bg2=\"lt2\" tx2=\"dk2\" accent1=\"accent1\" accent2=\"accent2\" accent3=\"accent3\" accent4=\"accent4\" accent5=\"accent5\" accent6=\"accent6\" hlink=\"hlink\" folHlink=\"folHlink\"/>" +
                    "<p:sldLayoutIdLst><p:sldLayoutId id=\"2147483649\" r:id=\"rId1\"/></p:sldLayoutIdLst></p:sldMaster>");
                var ids = new StringBuilder();
                for (int i = 0; i < doc.Pages.Count; i++)
                {
                    var slide = pres.AddNewPart<SlidePart>("rIdS" + (i + 1));
                    slide.AddPart(layout, "rIdL");
                    Feed(slide, Slide(slide, doc.Pages[i].Shapes.OfType<Picture>()));
                    ids.Append($"<p:sldId id=\"{256 + i}\" r:id=\"rIdS{i + 1}\"/>");
                }
                long cx = doc.PageSize.SizePt.Width > 0 ? (long)(doc.PageSize.SizePt.Width * EmuPt) : 12192000;
                long cy = doc.PageSize.SizePt.Height > 0 ? (long)(doc.PageSize.SizePt.Height * EmuPt) : 6858000;
                Feed(pres, $"<p:presentation {Ns}><p:sldMasterIdLst><p:sldMasterId id=\"2147483648\" r:id=\"rId1\"/></p:sldMasterIdLst>" +
                    $"<p:sldIdLst>{ids}</p:sldIdLst><p:sldSz cx=\"{cx}\" cy=\"{cy}\"/><p:notesSz cx=\"6858000\" cy=\"9144000\"/></p:presentation>");
                if (doc.DocumentProperties.Keywords != null) pkg.PackageProperties.Keywords = doc.DocumentProperties.Keywords;
            }
            output.Flush();
        }

        /// <summary>ImageExporter.Export: the template with the queued pictures on its slides (by zero-based index).</summary>
        public static void Merge(Stream template, Stream output, Dictionary<int, List<Picture>> pictures, DocumentCallback callback)
        {
            template.CopyTo(output);
            output.Position = 0;
            using (var pkg = PresentationDocument.Open(output, true))
            {
                if (pkg.DocumentType != PresentationDocumentType.Presentation) pkg.ChangeDocumentType(PresentationDocumentType.Presentation);
                var pres = pkg.PresentationPart;
                var doc = new Document();
                if (callback != null && !callback(doc)) return;
                Tamanho(pres.Presentation, (long)(doc.PageSize.SizePx.Width * EmuPx), (long)(doc.PageSize.SizePx.Height * EmuPx));
                if (doc.DocumentProperties.Keywords != null) pkg.PackageProperties.Keywords = doc.DocumentProperties.Keywords;
                if (pres.Presentation.SlideIdList == null) pres.Presentation.SlideIdList = new P.SlideIdList();
                var lista = pres.Presentation.SlideIdList;
                int n = pictures.Count == 0 ? 0 : pictures.Keys.Max() + 1;
                var layout = pres.SlideMasterParts.First().SlideLayoutParts.First();
                uint proximo = lista.Elements<P.SlideId>().Select(x => x.Id.Value).DefaultIfEmpty(255u).Max() + 1;
                while (lista.Elements<P.SlideId>().Count() < n)
                {
                    var nova = pres.AddNewPart<SlidePart>();
                    nova.AddPart(layout);
                    Feed(nova, Slide(nova, new Picture[0]));
                    lista.Append(new P.SlideId { Id = proximo++, RelationshipId = pres.GetIdOfPart(nova) });
                }
                var slides = lista.Elements<P.SlideId>().Select(x => (SlidePart)pres.GetPartById(x.RelationshipId)).ToList();
                foreach (var kv in pictures)
                {
                    var slide = slides[kv.Key];
                    var tree = slide.Slide.CommonSlideData.ShapeTree;
                    uint maior = tree.Descendants<P.NonVisualDrawingProperties>().Select(x => x.Id.Value).DefaultIfEmpty(1u).Max();
                    var xml = $"<p:spTree {Ns}>{Figuras(slide, kv.Value, (int)maior + 1)}</p:spTree>";
                    foreach (var pic in new P.ShapeTree(xml).Elements<P.Picture>().ToList())
                        tree.Append(pic.CloneNode(true));
                    slide.Slide.Save();
                }
                pres.Presentation.Save();
            }
            output.Flush();
        }
    }
}
