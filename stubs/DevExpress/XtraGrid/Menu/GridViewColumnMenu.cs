// Stand-in for the DevExpress library: DevExpress.XtraGrid.Menu.GridViewColumnMenu.
using DevExpress.Data;
using DevExpress.Utils.Menu;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Localization;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Menu
{
    /// <summary>The column header menu: sort ascending, descending, clear sorting.</summary>
    public class GridViewColumnMenu : GridViewMenu
    {
        public GridViewColumnMenu(GridView view) : this(view, null) { }
        public GridViewColumnMenu(GridView view, GridColumn column) : base(view)
        {
            Column = column;
            // Only sorting items are built; the DevExpress column menu also offers grouping, best
            // fit and filter items.
            Add("Sort Ascending", GridStringId.MenuColumnSortAscending, ColumnSortOrder.Ascending);
            Add("Sort Descending", GridStringId.MenuColumnSortDescending, ColumnSortOrder.Descending);
            Add("Clear Sorting", GridStringId.MenuColumnClearSorting, ColumnSortOrder.None);
        }
        public GridColumn Column { get; private set; }
        public override GridMenuType MenuType { get { return GridMenuType.Column; } }

        void Add(string caption, GridStringId id, ColumnSortOrder order)
        {
            Items.Add(new DXMenuItem(caption, (s, e) => { if (Column != null) Column.SortOrder = order; }) { Tag = id });
        }
    }
}
