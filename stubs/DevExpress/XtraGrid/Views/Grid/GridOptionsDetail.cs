// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsDetail.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>How detail views of a master row show (kept, not drawn).</summary>
    public class GridOptionsDetail
    {
        public DetailMode DetailMode { get; set; }
        public bool ShowDetailTabs { get; set; } = true;
        public bool EnableMasterViewMode { get; set; } = true;
        public DevExpress.Utils.DefaultBoolean ShowEmbeddedDetailIndent { get; set; }
    }
}
