// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs.
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Menu;

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class PopupMenuShowingEventArgs : CancelEventArgs
    {
        public PopupMenuShowingEventArgs(DXPopupMenu menu, Point point) { Menu = menu; Point = point; }
        public DXPopupMenu Menu { get; }
        public Point Point { get; }
    }
}
