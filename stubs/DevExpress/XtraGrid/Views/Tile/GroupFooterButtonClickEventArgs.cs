// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Tile.GroupFooterButtonClickEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Tile
{
    public class GroupFooterButtonClickEventArgs : EventArgs
    {
        public GroupFooterButtonClickEventArgs(object groupValue) { GroupValue = groupValue; }
        public object GroupValue { get; }
    }
}
