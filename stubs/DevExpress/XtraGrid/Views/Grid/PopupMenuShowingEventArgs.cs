// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs.
using System;
using DevExpress.XtraGrid.Menu;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class PopupMenuShowingEventArgs : EventArgs
    {
        public PopupMenuShowingEventArgs(GridViewMenu menu) { Menu = menu; }
        public GridViewMenu Menu { get; set; }
        public GridMenuType MenuType { get { return Menu == null ? GridMenuType.User : Menu.MenuType; } }
        public bool Allow { get; set; } = true;
    }
}
