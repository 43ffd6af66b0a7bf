// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ExchangeExceptionEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class ExchangeExceptionEventArgs : EventArgs
    {
        public ExchangeExceptionEventArgs(Exception ex) { OriginalException = ex; }
        public Exception OriginalException { get; }
        public bool Handled { get; set; }
    }
}
