// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GroupDrawMode.
namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GroupDrawMode { Default, Standard, Office, Banded }
}
