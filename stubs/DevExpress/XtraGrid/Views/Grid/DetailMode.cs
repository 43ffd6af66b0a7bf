// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.DetailMode.
namespace DevExpress.XtraGrid.Views.Grid
{
    public enum DetailMode { Default, Classic, Embedded }
}
