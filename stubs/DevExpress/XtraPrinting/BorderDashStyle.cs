// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BorderDashStyle.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraPrinting
{
    public enum BorderDashStyle { Solid, Dash, Dot, DashDot, DashDotDot, Double, Inset, Outset }
}
