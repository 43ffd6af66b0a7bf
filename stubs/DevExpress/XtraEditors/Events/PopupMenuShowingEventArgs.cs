// Stand-in for the DevExpress library: DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs.
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Menu;

namespace DevExpress.XtraEditors.Events
{
    public class PopupMenuShowingEventArgs : CancelEventArgs
    {
        public PopupMenuShowingEventArgs(DXPopupMenu popupMenu, Point point) { PopupMenu = popupMenu; Point = point; }
        public DXPopupMenu PopupMenu { get; }
        public Point Point { get; }
    }
}
