// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Menu.TreeListMenuType.
namespace DevExpress.XtraTreeList.Menu
{
    public enum TreeListMenuType { User, Column, Node }
}
