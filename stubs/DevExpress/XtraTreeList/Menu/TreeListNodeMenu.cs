// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Menu.TreeListNodeMenu.
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList.Menu
{
    /// <summary>The menu of a node (empty until PopupMenuShowing handlers add items).</summary>
    public class TreeListNodeMenu : TreeListMenu
    {
        public TreeListNodeMenu(TreeList treeList, TreeListNode node) : base(treeList) { Node = node; }
        public TreeListNode Node { get; private set; }
        public override TreeListMenuType MenuType { get { return TreeListMenuType.Node; } }
    }
}
