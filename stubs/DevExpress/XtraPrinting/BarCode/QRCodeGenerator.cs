// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BarCode.QRCodeGenerator.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.BarCode
{
    public class QRCodeGenerator : BarCodeGeneratorBase
    {
        public QRCodeCompactionMode CompactionMode { get; set; }
    }
}
