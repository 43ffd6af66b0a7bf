// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintDocumentEventHandler.
using System;

namespace DevExpress.XtraPrinting
{
    public delegate void PrintDocumentEventHandler(object sender, PrintDocumentEventArgs e);
}
