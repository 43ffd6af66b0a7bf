// Stand-in for the DevExpress library: DevExpress.XtraPrinting.LinkBase.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Printing;
using System.IO;
using System.Xml.Linq;

namespace DevExpress.XtraPrinting
{
    /// <summary>Makes a document (text lines) of something printable into its printing system.</summary>
    public class LinkBase : Component
    {
        public LinkBase() { }
        public LinkBase(PrintingSystemBase ps) { PrintingSystemBase = ps; }
        public PrintingSystemBase PrintingSystemBase { get; set; }
        public PrintingSystemBase PrintingSystem { get { return PrintingSystemBase; } set { PrintingSystemBase = value; } }
        public bool Landscape { get; set; }
        public DevExpress.Drawing.Printing.DXPaperKind PaperKind { get; set; } = DevExpress.Drawing.Printing.DXPaperKind.Letter;
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public object PageHeaderFooter { get; set; } = new PageHeaderFooter();

        /// <summary>The document's lines without page header and footer.</summary>
        protected internal virtual IEnumerable<string> GetBodyLines() { return new string[0]; }
        /// <summary>Fills the printing system: page header line, body lines, page footer line.</summary>
        public void CreateDocument()
        {
            if (PrintingSystemBase == null) PrintingSystemBase = new PrintingSystem();
            var lines = PrintingSystemBase.Lines;
            lines.Clear();
            var hf = PageHeaderFooter as PageHeaderFooter;
            var body = new List<string>(GetBodyLines());
            // The stand-in's pages: the PDF export's lines a page (PdfLines); the header stands on the first, the footer on the last.
            int pages = Math.Max(1, (body.Count + 2 + Native.PdfLines.LinesPerPage - 1) / Native.PdfLines.LinesPerPage);
            if (hf != null && hf.Header.Line(1, pages) != "") lines.Add(hf.Header.Line(1, pages));
            lines.AddRange(body);
            if (hf != null && hf.Footer.Line(pages, pages) != "") lines.Add(hf.Footer.Line(pages, pages));
        }
        public void Print() { CreateDocument(); PrintingSystemBase.Print(); }

        /// <summary>Writes the header and footer texts as XML.</summary>
        public void SavePageHeaderFooterToStream(Stream stream)
        {
            var hf = PageHeaderFooter as PageHeaderFooter ?? new PageHeaderFooter();
            new XElement("PageHeaderFooter", Area("Header", hf.Header), Area("Footer", hf.Footer)).Save(stream);
        }
        static XElement Area(string name, PageHeaderArea a)
        {
            var e = new XElement(name, new XAttribute("LineAlignment", a.LineAlignment));
            foreach (var s in a.Content) e.Add(new XElement("Content", s));
            return e;
        }
        /// <summary>Reads what SavePageHeaderFooterToStream wrote; other bytes throw.</summary>
        public void RestorePageHeaderFooterFromStream(Stream stream)
        {
            var root = XElement.Load(stream);
            var hf = new PageHeaderFooter();
            foreach (var pair in new[] { Tuple.Create("Header", hf.Header), Tuple.Create("Footer", hf.Footer) })
            {
                var e = root.Element(pair.Item1);
                if (e == null) continue;
                pair.Item2.LineAlignment = (BrickAlignment)Enum.Parse(typeof(BrickAlignment), (string)e.Attribute("LineAlignment") ?? "None");
                foreach (var c in e.Elements("Content")) pair.Item2.Content.Add(c.Value);
            }
            PageHeaderFooter = hf;
        }
    }
}
