// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.RepositoryItemResourcesComboBox.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A combo box editor listing the scheduler's resources.</summary>
    public class RepositoryItemResourcesComboBox : DevExpress.XtraEditors.Repository.RepositoryItemComboBox { }
}
