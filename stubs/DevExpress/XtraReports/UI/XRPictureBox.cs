// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRPictureBox.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRPictureBox : XRControl
    {
        public DevExpress.XtraPrinting.Drawing.ImageSource ImageSource { get; set; }
        public string ImageUrl { get; set; }
        public DevExpress.XtraPrinting.ImageSizeMode Sizing { get; set; }
        public Image Image { get { return ImageSource == null ? null : ImageSource.Image; } set { ImageSource = value == null ? null : new DevExpress.XtraPrinting.Drawing.ImageSource(value); } }
    }
}
