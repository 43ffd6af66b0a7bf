// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintDocumentEventArgs.
using System;

namespace DevExpress.XtraPrinting
{
    public class PrintDocumentEventArgs : EventArgs
    {
        public PrintDocumentEventArgs(System.Drawing.Printing.PrintDocument printDocument) { PrintDocument = printDocument; }
        public System.Drawing.Printing.PrintDocument PrintDocument { get; }
    }
}
