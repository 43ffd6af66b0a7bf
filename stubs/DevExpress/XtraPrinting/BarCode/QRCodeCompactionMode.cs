// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BarCode.QRCodeCompactionMode.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.BarCode
{
    public enum QRCodeCompactionMode { AlphaNumeric, Numeric, Byte }
}
