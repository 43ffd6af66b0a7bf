// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridMenuType.
namespace DevExpress.XtraGrid.Views.Grid
{
    public enum GridMenuType { User, Summary, Column, Group, Row, AutoFilter, Footer }
}
