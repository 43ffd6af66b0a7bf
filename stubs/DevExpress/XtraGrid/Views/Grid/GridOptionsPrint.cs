// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsPrint.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsPrint
    {
        public bool AutoWidth { get; set; } = true;
    }
}
