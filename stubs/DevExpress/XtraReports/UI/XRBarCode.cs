// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRBarCode.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRBarCode : XRControl
    {
        public bool AutoModule { get; set; }
        public bool ShowText { get; set; } = true;
        public float Module { get; set; } = 2f;
        /// <summary>
        /// Null by default here; DevExpress starts with Code 128.
        /// </summary>
        public DevExpress.XtraPrinting.BarCode.BarCodeGeneratorBase Symbology { get; set; }
    }
}
