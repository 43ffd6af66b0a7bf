// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnViewOptionsView.
namespace DevExpress.XtraGrid.Views.Base
{
    public class ColumnViewOptionsView
    {
        public ShowFilterPanelMode ShowFilterPanelMode { get; set; }
        public DevExpress.XtraEditors.FilterCriteriaDisplayStyle FilterCriteriaDisplayStyle { get; set; }
    }
}
