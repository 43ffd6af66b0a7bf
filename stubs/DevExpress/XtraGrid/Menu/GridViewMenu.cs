// Stand-in for the DevExpress library: DevExpress.XtraGrid.Menu.GridViewMenu.
using DevExpress.Utils.Menu;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Menu
{
    public class GridViewMenu : DXPopupMenu
    {
        public GridViewMenu(GridView view) { View = view; }
        public GridView View { get; private set; }
        public virtual GridMenuType MenuType { get { return GridMenuType.User; } }
    }
}
