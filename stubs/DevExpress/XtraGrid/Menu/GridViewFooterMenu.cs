// Stand-in for the DevExpress library: DevExpress.XtraGrid.Menu.GridViewFooterMenu.
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Menu
{
    public class GridViewFooterMenu : GridViewMenu
    {
        /// <summary>
        /// Empty here; DevExpress lists summaries.
        /// </summary>
        public GridViewFooterMenu(GridView view) : base(view) { }
        public override GridMenuType MenuType { get { return GridMenuType.Summary; } }
    }
}
