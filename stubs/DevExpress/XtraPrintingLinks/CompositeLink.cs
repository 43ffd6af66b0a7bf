// Stand-in for the DevExpress library: DevExpress.XtraPrintingLinks.CompositeLink.
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraPrintingLinks
{
    /// <summary>A link whose document is the documents of its links, one after another.</summary>
    public class CompositeLink : LinkBase
    {
        public CompositeLink() { }
        public CompositeLink(PrintingSystemBase ps) : base(ps) { }
        public List<LinkBase> Links { get; } = new List<LinkBase>();
        protected internal override IEnumerable<string> GetBodyLines() { return Links.SelectMany(l => l.GetBodyLines()); }
    }
}
