// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Events.RowDragEffect.
namespace DevExpress.XtraVerticalGrid.Events
{
    public enum RowDragEffect { None, InsertBefore, InsertAfter, MoveChild, MoveToEnd }
}
