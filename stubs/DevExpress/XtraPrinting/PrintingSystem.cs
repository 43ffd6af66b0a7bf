// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintingSystem.
using System;

namespace DevExpress.XtraPrinting
{
    public class PrintingSystem : PrintingSystemBase
    {
    }
}
