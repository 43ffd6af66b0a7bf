// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsNavigation.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsNavigation
    {
        public bool EnterMoveNextColumn { get; set; }
        public bool AutoFocusNewRow { get; set; }
    }
}
