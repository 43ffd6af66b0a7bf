// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsSelection.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsSelection
    {
        public bool EnableAppearanceFocusedCell { get; set; } = true;
    }
}
