// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A popup editor holding a checked list of resources.</summary>
    public class ResourcesPopupCheckedListBoxControl : DevExpress.XtraEditors.PopupBaseEdit
    {
        public ResourcesCheckedListBoxControl ResourcesCheckedListBoxControl { get; } = new ResourcesCheckedListBoxControl();
    }
}
