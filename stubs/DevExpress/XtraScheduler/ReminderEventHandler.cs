// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ReminderEventHandler.
using System;

namespace DevExpress.XtraScheduler
{
    public delegate void ReminderEventHandler(object sender, ReminderEventArgs e);
}
