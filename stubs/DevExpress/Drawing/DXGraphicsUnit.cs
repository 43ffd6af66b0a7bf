// Stand-in for the DevExpress library: DevExpress.Drawing.DXGraphicsUnit.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.Drawing
{
    public enum DXGraphicsUnit { World, Display, Pixel, Point, Inch, Document, Millimeter }
}
