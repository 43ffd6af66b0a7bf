// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.ExchangeExceptionEventHandler.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public delegate void ExchangeExceptionEventHandler(object sender, ExchangeExceptionEventArgs e);
}
