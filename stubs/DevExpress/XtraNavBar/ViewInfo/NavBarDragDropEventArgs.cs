// Stand-in for the DevExpress library: DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs.
using System.Windows.Forms;

namespace DevExpress.XtraNavBar.ViewInfo
{
    /// <summary>A drag over or drop on a group of a NavBarControl: the drag data and the group and place of the drop.</summary>
    public class NavBarDragDropEventArgs : DragEventArgs
    {
        public NavBarDragDropEventArgs(DragEventArgs e, NavBarGroup group, int insertPosition)
            : base(e.Data, e.KeyState, e.X, e.Y, e.AllowedEffect, e.Effect) { Group = group; InsertPosition = insertPosition; }
        public NavBarGroup Group { get; }
        public int InsertPosition { get; }
    }
}
