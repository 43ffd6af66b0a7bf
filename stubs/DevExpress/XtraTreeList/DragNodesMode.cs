// Stand-in for the DevExpress library: DevExpress.XtraTreeList.DragNodesMode.
namespace DevExpress.XtraTreeList
{
    public enum DragNodesMode { None, Single, Multiple }
}
