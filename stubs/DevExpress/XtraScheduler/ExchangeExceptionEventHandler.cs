// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ExchangeExceptionEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void ExchangeExceptionEventHandler(object sender, ExchangeExceptionEventArgs e);
}
