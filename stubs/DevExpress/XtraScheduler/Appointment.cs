// Stand-in for the DevExpress library: DevExpress.XtraScheduler.Appointment.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>An appointment: the mapped fields of one data source row, plus its custom fields.</summary>
    public class Appointment
    {
        public Appointment() { }
        public Appointment(AppointmentType type) { Type = type; }
        public object Id { get; internal set; }
        public AppointmentType Type { get; set; }
        public string Subject { get; set; } = "";
        public DateTime Start { get; set; }
        public DateTime End { get; set; }
        public bool AllDay { get; set; }
        public string Description { get; set; } = "";
        public string Location { get; set; } = "";
        public object LabelKey { get; set; } = 0;
        public object StatusKey { get; set; } = 0;
        public object ResourceId { get; set; }
        public bool HasReminder { get; set; }
        public bool IsRecurring { get { return Type != AppointmentType.Normal; } }
        public bool IsDisposed { get; internal set; }
        public CustomFieldCollection CustomFields { get; } = new CustomFieldCollection();
        internal System.Data.DataRow Row;
        /// <summary>The data source row the appointment was read from, as a DataRowView (Nothing when unbound).</summary>
        public object GetRow(object storage)
        {
            if (Row == null) return null;
            foreach (System.Data.DataRowView v in Row.Table.DefaultView) if (v.Row == Row) return v;
            return null;
        }
    }
}
