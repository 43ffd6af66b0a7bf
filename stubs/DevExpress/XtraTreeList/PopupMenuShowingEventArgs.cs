// Stand-in for the DevExpress library: DevExpress.XtraTreeList.PopupMenuShowingEventArgs.
using System;

namespace DevExpress.XtraTreeList
{
    public class PopupMenuShowingEventArgs : EventArgs
    {
        public PopupMenuShowingEventArgs(System.Drawing.Point point) { Point = point; }
        public System.Drawing.Point Point { get; }
        public bool Allow { get; set; } = true;
    }
}
