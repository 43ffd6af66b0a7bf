// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentCustomFieldMapping.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentCustomFieldMapping
    {
        public AppointmentCustomFieldMapping(string name, string member) { Name = name; Member = member; }
        public string Name { get; }
        public string Member { get; }
    }
}
