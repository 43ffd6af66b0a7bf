// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentStorage.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The appointments, read from DataSource/DataMember by Mappings and CustomFieldMappings, written back to the rows.</summary>
    public class AppointmentStorage : System.Collections.Generic.List<Appointment>
    {
        internal SchedulerStorage Owner;
        object dataSource;
        string dataMember = "";
        /// <summary>Bound as the vendor's storage binds: setting the source (or its member) reads the appointments at once.</summary>
        public object DataSource { get { return dataSource; } set { dataSource = value; Reload(); } }
        public string DataMember { get { return dataMember; } set { dataMember = value ?? ""; Reload(); } }
        void Reload() { if (Owner != null) Owner.RefreshData(); else Load(); }
        public bool ResourceSharing { get; set; }
        public AppointmentMappingInfo Mappings { get; } = new AppointmentMappingInfo();
        public AppointmentCustomFieldMappingCollection CustomFieldMappings { get; } = new AppointmentCustomFieldMappingCollection();
        /// <summary>
        /// Labels starts empty in this stub, unlike DevExpress, which fills it with its default
        /// labels.
        /// </summary>
        public AppointmentLabelCollection Labels { get; } = new AppointmentLabelCollection();
        public AppointmentStatusCollection Statuses { get; } = new AppointmentStatusCollection();

        internal static System.Data.DataTable TableOf(object source, string member)
        {
            if (source is System.Data.DataSet ds) return ds.Tables.Contains(member) ? ds.Tables[member] : (ds.Tables.Count > 0 ? ds.Tables[0] : null);
            if (source is System.Data.DataView dv) return dv.Table;
            return source as System.Data.DataTable;
        }
        internal System.Data.DataTable Table { get { return TableOf(DataSource, DataMember); } }
        static object Get(System.Data.DataRow r, string col) { return col != "" && r.Table.Columns.Contains(col) ? r[col] : null; }
        static void Set(System.Data.DataRow r, string col, object v) { if (col != "" && r.Table.Columns.Contains(col)) r[col] = v ?? DBNull.Value; }

        internal void Load()
        {
            Clear();
            var t = Table;
            if (t == null) return;
            foreach (System.Data.DataRow r in t.Rows)
            {
                if (r.RowState == System.Data.DataRowState.Deleted) continue;
                var a = new Appointment { Row = r, Id = Get(r, Mappings.AppointmentId) };
                object v;
                if ((v = Get(r, Mappings.Subject)) != null) a.Subject = Convert.ToString(v);
                if ((v = Get(r, Mappings.Description)) != null) a.Description = Convert.ToString(v);
                if ((v = Get(r, Mappings.Location)) != null) a.Location = Convert.ToString(v);
                if ((v = Get(r, Mappings.Start)) is DateTime s) a.Start = s;
                if ((v = Get(r, Mappings.End)) is DateTime e) a.End = e;
                if ((v = Get(r, Mappings.AllDay)) != null && v != DBNull.Value) a.AllDay = Convert.ToBoolean(v);
                if ((v = Get(r, Mappings.Label)) != null && v != DBNull.Value) a.LabelKey = v;
                if ((v = Get(r, Mappings.Status)) != null && v != DBNull.Value) a.StatusKey = v;
                if ((v = Get(r, Mappings.Type)) != null && v != DBNull.Value) a.Type = (AppointmentType)Convert.ToInt32(v);
                // Here ReminderInfo only sets HasReminder, and RecurrenceInfo is never read.
                // DevExpress instead parses both stored XML strings into reminder and recurrence
                // objects.
                if ((v = Get(r, Mappings.ReminderInfo)) != null) a.HasReminder = v != DBNull.Value && Convert.ToString(v) != "";
                a.ResourceId = Get(r, Mappings.ResourceId);
                foreach (var m in CustomFieldMappings) a.CustomFields[m.Name] = Get(r, m.Member);
                Add(a);
            }
        }
        /// <summary>Writes the appointment's fields to its row (a new row for a new appointment).</summary>
        internal void Write(Appointment a)
        {
            var t = Table;
            if (t == null) return;
            var r = a.Row ?? t.NewRow();
            Set(r, Mappings.Subject, a.Subject); Set(r, Mappings.Description, a.Description); Set(r, Mappings.Location, a.Location);
            Set(r, Mappings.Start, a.Start); Set(r, Mappings.End, a.End); Set(r, Mappings.AllDay, a.AllDay);
            Set(r, Mappings.Label, a.LabelKey); Set(r, Mappings.Status, a.StatusKey); Set(r, Mappings.Type, (int)a.Type);
            Set(r, Mappings.ResourceId, a.ResourceId);
            foreach (var m in CustomFieldMappings) if (m.Member != Mappings.AppointmentId) Set(r, m.Member, a.CustomFields[m.Name]);
            if (a.Row == null) { t.Rows.Add(r); a.Row = r; }
        }
        /// <summary>Removes the appointment and deletes its row; AppointmentsDeleted follows.</summary>
        public new bool Remove(Appointment a)
        {
            if (!base.Remove(a)) return false;
            if (a.Row != null && a.Row.RowState != System.Data.DataRowState.Deleted) a.Row.Delete();
            a.IsDisposed = true;
            Owner?.RaiseDeleted(a);
            return true;
        }
    }
}
