// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Menu.TreeListMenu.
using DevExpress.Utils.Menu;

namespace DevExpress.XtraTreeList.Menu
{
    public class TreeListMenu : DXPopupMenu
    {
        public TreeListMenu(TreeList treeList) { TreeList = treeList; }
        public TreeList TreeList { get; private set; }
        public virtual TreeListMenuType MenuType { get { return TreeListMenuType.User; } }
    }
}
