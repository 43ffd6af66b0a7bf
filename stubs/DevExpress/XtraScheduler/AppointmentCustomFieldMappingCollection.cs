// Stand-in for the DevExpress library: DevExpress.XtraScheduler.AppointmentCustomFieldMappingCollection.
using System;

namespace DevExpress.XtraScheduler
{
    public class AppointmentCustomFieldMappingCollection : System.Collections.Generic.List<AppointmentCustomFieldMapping> { }
}
