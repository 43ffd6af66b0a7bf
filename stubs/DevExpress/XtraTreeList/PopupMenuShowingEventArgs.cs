// Stand-in for the DevExpress library: DevExpress.XtraTreeList.PopupMenuShowingEventArgs.
using System;
using System.Drawing;
using DevExpress.XtraTreeList.Menu;

namespace DevExpress.XtraTreeList
{
    public class PopupMenuShowingEventArgs : EventArgs
    {
        public PopupMenuShowingEventArgs(TreeListMenu menu, Point point) { Menu = menu; Point = point; }
        public TreeListMenu Menu { get; set; }
        /// <summary>Where the menu opens, in the tree list's coordinates.</summary>
        public Point Point { get; }
        public bool Allow { get; set; } = true;
    }
}
