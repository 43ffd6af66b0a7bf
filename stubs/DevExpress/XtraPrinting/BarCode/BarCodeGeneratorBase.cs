// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BarCode.BarCodeGeneratorBase.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.BarCode
{
    public abstract class BarCodeGeneratorBase { }
}
