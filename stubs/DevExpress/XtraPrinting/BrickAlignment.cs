// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BrickAlignment.
using System;

namespace DevExpress.XtraPrinting
{
    public enum BrickAlignment { None, Near, Center, Far }
}
