// Stand-in for the DevExpress library: DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs.

namespace DevExpress.XtraEditors.Events
{
    /// <summary>An editor's context menu about to open; Cancel keeps it closed.</summary>
    public class PopupMenuShowingEventArgs : System.ComponentModel.CancelEventArgs
    {
        public PopupMenuShowingEventArgs(object menu, System.Drawing.Point point) { PopupMenu = menu; Point = point; }
        public object PopupMenu { get; }
        public System.Drawing.Point Point { get; }
        public bool RestoreMenu { get; set; }
    }
}
