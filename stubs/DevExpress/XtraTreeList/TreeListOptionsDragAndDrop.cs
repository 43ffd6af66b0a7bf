// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsDragAndDrop.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsDragAndDrop
    {
        public DragNodesMode DragNodesMode { get; set; }
        public DropNodesMode DropNodesMode { get; set; }
    }
}
