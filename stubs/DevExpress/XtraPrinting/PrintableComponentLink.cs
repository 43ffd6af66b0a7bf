// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintableComponentLink.
using System;

namespace DevExpress.XtraPrinting
{
    public class PrintableComponentLink : PrintableComponentLinkBase
    {
        public PrintableComponentLink() { }
        public PrintableComponentLink(PrintingSystem ps) : base(ps) { }
    }
}
