// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Events.DragRowEventArgs.
namespace DevExpress.XtraVerticalGrid.Events
{
    public class DragRowEventArgs : System.EventArgs
    {
        public DragRowEventArgs(DevExpress.XtraVerticalGrid.Rows.BaseRow row, RowDragEffect effect) { Row = row; Effect = effect; }
        public DevExpress.XtraVerticalGrid.Rows.BaseRow Row { get; }
        public RowDragEffect Effect { get; set; }
    }
}
