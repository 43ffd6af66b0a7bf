// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Drawing.Watermark.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting.Drawing
{
    public class Watermark
    {
        public string Id { get; set; }
        public string Text { get; set; }
        public DirectionMode TextDirection { get; set; }
        public DevExpress.Drawing.DXFont Font { get; set; } = new DevExpress.Drawing.DXFont("Verdana", 36f);
        public Color ForeColor { get; set; } = Color.Red;
        public int TextTransparency { get; set; } = 50;
        public int ImageTransparency { get; set; }
        public bool ShowBehind { get; set; } = true;
        public ImageSource ImageSource { get; set; }
        public void CopyFrom(Watermark source)
        {
            Id = source.Id; Text = source.Text; TextDirection = source.TextDirection; Font = source.Font; ForeColor = source.ForeColor;
            TextTransparency = source.TextTransparency; ImageTransparency = source.ImageTransparency; ShowBehind = source.ShowBehind; ImageSource = source.ImageSource;
        }
    }
}
