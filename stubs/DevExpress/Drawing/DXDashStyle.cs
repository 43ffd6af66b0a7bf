// Stand-in for the DevExpress library: DevExpress.Drawing.DXDashStyle.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.Drawing
{
    public enum DXDashStyle { Solid, Dash, Dot, DashDot, DashDotDot, Custom }
}
