// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintingSystemCommand.
using System;

namespace DevExpress.XtraPrinting
{
    public enum PrintingSystemCommand { None, Print, PrintDirect, ExportTo, ExportPdf, SendTo, KeepTogether, Scale, PageSetup, Watermark, ClosePreview }
}
