// Stand-in for the DevExpress library: DevExpress.XtraScheduler.UI.ResourcesPopupCheckedListBoxControl.
using System;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>A popup editor holding a checked list of resources.</summary>
    public class ResourcesPopupCheckedListBoxControl : DevExpress.XtraEditors.PopupBaseEdit
    {
        public ResourcesCheckedListBoxControl ResourcesCheckedListBoxControl { get; } = new ResourcesCheckedListBoxControl();
        public event DevExpress.XtraEditors.Controls.QueryResultValueEventHandler QueryResultValue;
        /// <summary>Closing the popup asks QueryResultValue for the value the checked list gives back.</summary>
        public override void ClosePopup()
        {
            var e = new DevExpress.XtraEditors.Controls.QueryResultValueEventArgs { Value = EditValue };
            QueryResultValue?.Invoke(this, e);
            EditValue = e.Value;
            base.ClosePopup();
        }
    }
}
