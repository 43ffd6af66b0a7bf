// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.ExchangeExceptionEventArgs.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public class ExchangeExceptionEventArgs : EventArgs
    {
        public ExchangeExceptionEventArgs(Exception ex) { OriginalException = ex; }
        public Exception OriginalException { get; }
        public bool Handled { get; set; }
    }
}
