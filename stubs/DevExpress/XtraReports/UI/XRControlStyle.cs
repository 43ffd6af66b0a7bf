// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRControlStyle.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRControlStyle : Component
    {
        public XRControlStyle() { }
        public string Name { get; set; }
        public StyleUsing StyleUsing { get; } = new StyleUsing();
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Color BorderColor { get; set; }
        public DevExpress.XtraPrinting.BorderSide Borders { get; set; }
        public float BorderWidth { get; set; }
        public DevExpress.Drawing.DXFont Font { get; set; }
        public DevExpress.XtraPrinting.PaddingInfo Padding { get; set; }
        public DevExpress.XtraPrinting.TextAlignment TextAlignment { get; set; }
    }
}
