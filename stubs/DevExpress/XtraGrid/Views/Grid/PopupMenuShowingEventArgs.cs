// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs.
using System;
using DevExpress.XtraGrid.Menu;
using DevExpress.XtraGrid.Views.Grid.ViewInfo;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class PopupMenuShowingEventArgs : EventArgs
    {
        readonly GridMenuType? menuType;
        public PopupMenuShowingEventArgs(GridViewMenu menu) { Menu = menu; }
        public PopupMenuShowingEventArgs(GridMenuType menuType, GridViewMenu menu, GridHitInfo hitInfo) { this.menuType = menuType; Menu = menu; HitInfo = hitInfo; }
        public GridViewMenu Menu { get; set; }
        /// <summary>The type given to the constructor, else the menu's type.</summary>
        public GridMenuType MenuType { get { return menuType ?? (Menu == null ? GridMenuType.User : Menu.MenuType); } }
        public GridHitInfo HitInfo { get; }
        public bool Allow { get; set; } = true;
        /// <summary>Where the menu is to show, in the grid's client coordinates (the hit point).</summary>
        public System.Drawing.Point Point { get { return HitInfo == null ? System.Drawing.Point.Empty : HitInfo.HitPoint; } }
    }
}
