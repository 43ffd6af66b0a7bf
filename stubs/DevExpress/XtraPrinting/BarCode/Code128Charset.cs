// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BarCode.Code128Charset.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.BarCode
{
    public enum Code128Charset { CharsetA, CharsetB, CharsetC, CharsetAuto }
}
