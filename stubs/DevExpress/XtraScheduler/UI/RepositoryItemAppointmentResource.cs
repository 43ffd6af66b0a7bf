// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.RepositoryItemAppointmentResource.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A combo box editor choosing an appointment's resource.</summary>
    public class RepositoryItemAppointmentResource : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { }
}
