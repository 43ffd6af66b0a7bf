// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Outlook.OutlookExport.
using System;
using DevExpress.XtraScheduler.Exchange;

namespace DevExpress.XtraScheduler.Outlook
{
    /// <summary>One-way export between the storage and an Outlook calendar folder; needs Outlook.</summary>
    public class OutlookExport
    {
        public OutlookExport(SchedulerStorage storage) { Storage = storage; }
        public SchedulerStorage Storage { get; }
        public string CalendarFolderName { get; set; } = "";
        public ICalendarProvider CalendarProvider { get; private set; }
        public void SetCalendarProvider(ICalendarProvider provider) { CalendarProvider = provider; }
        public event AppointmentExportedEventHandler AppointmentExported;
        public event AppointmentExportingEventHandler AppointmentExporting;
        public event ExchangeAppointmentEventHandler GetAppointmentForeignId;
        public event ExchangeExceptionEventHandler OnException;
        /// <summary>Opens Outlook; a failure goes to OnException and is thrown again unless handled.</summary>
        public void Export(System.IO.Stream stream)
        {
            try { OutlookExchangeHelper.OpenOutlook(); }
            catch (Exception ex) { var e = new ExchangeExceptionEventArgs(ex); OnException?.Invoke(this, e); if (!e.Handled) throw; }
        }
    }
}
