// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Menu.TreeListColumnMenu.
using DevExpress.Utils.Menu;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Localization;

namespace DevExpress.XtraTreeList.Menu
{
    /// <summary>The column header menu: sort ascending, descending.</summary>
    public class TreeListColumnMenu : TreeListMenu
    {
        public TreeListColumnMenu(TreeList treeList, TreeListColumn column) : base(treeList)
        {
            Column = column;
            // Only the two sort items are added here; the DevExpress column menu also offers items
            // such as Best Fit and the column chooser.
            Items.Add(new DXMenuItem("Sort Ascending", (s, e) => { if (Column != null) Column.SortOrder = System.Windows.Forms.SortOrder.Ascending; }) { Tag = TreeListStringId.MenuColumnSortAscending });
            Items.Add(new DXMenuItem("Sort Descending", (s, e) => { if (Column != null) Column.SortOrder = System.Windows.Forms.SortOrder.Descending; }) { Tag = TreeListStringId.MenuColumnSortDescending });
        }
        public TreeListColumn Column { get; private set; }
        public override TreeListMenuType MenuType { get { return TreeListMenuType.Column; } }
    }
}
