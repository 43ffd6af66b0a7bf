// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PdfJpegImageQuality.
using System;

namespace DevExpress.XtraPrinting
{
    public enum PdfJpegImageQuality { Lowest, Low, Medium, High, Highest }
}
