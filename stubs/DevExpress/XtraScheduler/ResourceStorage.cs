// Stand-in for the DevExpress library: DevExpress.XtraScheduler.ResourceStorage.
using System;

namespace DevExpress.XtraScheduler
{
    /// <summary>The resources, read from DataSource/DataMember by Mappings.</summary>
    public class ResourceStorage : System.Collections.Generic.List<Resource>
    {
        public object DataSource { get; set; }
        public string DataMember { get; set; } = "";
        public ResourceMappingInfo Mappings { get; } = new ResourceMappingInfo();
        internal void Load()
        {
            Clear();
            var t = AppointmentStorage.TableOf(DataSource, DataMember);
            if (t == null || !t.Columns.Contains(Mappings.Id)) return;
            foreach (System.Data.DataRow r in t.Rows)
                if (r.RowState != System.Data.DataRowState.Deleted)
                    Add(new Resource(r[Mappings.Id], t.Columns.Contains(Mappings.Caption) ? Convert.ToString(r[Mappings.Caption]) : ""));
        }
    }
}
