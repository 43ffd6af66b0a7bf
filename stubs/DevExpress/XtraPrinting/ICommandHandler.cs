// Stand-in for the DevExpress library: DevExpress.XtraPrinting.ICommandHandler.
using System;

namespace DevExpress.XtraPrinting
{
    public interface ICommandHandler
    {
        void HandleCommand(PrintingSystemCommand command, object[] args, IPrintControl printControl, ref bool handled);
        bool CanHandleCommand(PrintingSystemCommand command, IPrintControl printControl);
    }
}
