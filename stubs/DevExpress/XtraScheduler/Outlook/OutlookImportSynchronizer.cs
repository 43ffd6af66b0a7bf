// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookImportSynchronizer.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    /// <summary>Synchronizes with an Outlook calendar folder; needs Outlook.</summary>
    public class OutlookImportSynchronizer : AppointmentImportSynchronizer, ISupportCalendarFolders
    {
        public OutlookImportSynchronizer(SchedulerStorage storage) : base(storage) { }
        public string CalendarFolderName { get; set; } = "";
        public override int SourceObjectCount { get { OutlookExchangeHelper.OpenOutlook(); return 0; } }
        public override void Synchronize() { OutlookExchangeHelper.OpenOutlook(); }
    }
}
