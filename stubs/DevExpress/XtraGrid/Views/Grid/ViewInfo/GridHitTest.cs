// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.
namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
{
    public enum GridHitTest { None, Row, RowCell, Column, RowIndicator, EmptyRow }
}
