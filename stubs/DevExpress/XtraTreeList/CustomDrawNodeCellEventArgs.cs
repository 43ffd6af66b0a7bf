// Stand-in for the DevExpress library: DevExpress.XtraTreeList.CustomDrawNodeCellEventArgs.

namespace DevExpress.XtraTreeList
{
    /// <summary>Drawing is the renderer's part, not rebuilt: the event is kept for its handlers.</summary>
    public class CustomDrawNodeCellEventArgs : NodeEventArgs
    {
        public CustomDrawNodeCellEventArgs(DevExpress.XtraTreeList.Nodes.TreeListNode node, DevExpress.XtraTreeList.Columns.TreeListColumn column, object cellValue) : base(node) { Column = column; CellValue = cellValue; }
        public DevExpress.XtraTreeList.Columns.TreeListColumn Column { get; }
        public object CellValue { get; }
        public bool Handled { get; set; }
    }
}
