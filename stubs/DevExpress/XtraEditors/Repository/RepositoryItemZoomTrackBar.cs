// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar.
namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemZoomTrackBar : RepositoryItemTrackBar
    {
        public DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public int EditValueChangedDelay { get; set; }
        public DevExpress.XtraEditors.Controls.EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
        public bool ShowValueToolTip { get; set; }
        public SmallChangeUseMode SmallChangeUseMode { get; set; }
    }
}
