// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Exchange.ISupportCalendarFolders.
using System;

namespace DevExpress.XtraScheduler.Exchange
{
    public interface ISupportCalendarFolders { string CalendarFolderName { get; set; } }
}
