// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.RepositoryItemDuration.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A duration picker editor (reminder lead times).</summary>
    public class RepositoryItemDuration : DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    {
        public bool ShowEmptyItem { get; set; }
        public bool ValidateOnEnterKey { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowNullInput { get; set; }
        public string DisabledStateText { get; set; }
    }
}
