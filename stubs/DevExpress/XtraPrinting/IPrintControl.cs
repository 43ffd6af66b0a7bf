// Stand-in for the DevExpress library: DevExpress.XtraPrinting.IPrintControl.
using System;

namespace DevExpress.XtraPrinting
{
    public interface IPrintControl
    {
        PrintingSystemBase PrintingSystem { get; }
    }
}
