// Stand-in for the DevExpress library: DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs.
namespace DevExpress.XtraEditors.Events
{
    public class PopupMenuShowingEventArgs : System.ComponentModel.CancelEventArgs
    {
        public PopupMenuShowingEventArgs(DevExpress.Utils.Menu.DXPopupMenu menu) { PopupMenu = menu; }
        public DevExpress.Utils.Menu.DXPopupMenu PopupMenu { get; private set; }
        public bool RestoreMenu { get; set; }
    }
}
