// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ReminderBaseEventArgs.
using System;

namespace DevExpress.XtraScheduler
{
    public class ReminderBaseEventArgs : EventArgs { }
}
