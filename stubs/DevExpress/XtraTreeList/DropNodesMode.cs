// Stand-in for the DevExpress library: DevExpress.XtraTreeList.DropNodesMode.
namespace DevExpress.XtraTreeList
{
    public enum DropNodesMode { Default, Standard, Advanced, Full, None }
}
