// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.PopupMenuShowingEventArgs.
namespace DevExpress.XtraRichEdit
{
    /// <summary>The rich edit control's context menu about to open; a menu left empty stays closed.</summary>
    public class PopupMenuShowingEventArgs : System.EventArgs
    {
        public PopupMenuShowingEventArgs(DevExpress.XtraRichEdit.Menu.RichEditPopupMenu menu) { Menu = menu; }
        public DevExpress.XtraRichEdit.Menu.RichEditPopupMenu Menu { get; set; }
    /// <summary>The context menu a right click on the editor is about to show; a handler may change or clear its items.</summary>
    public class PopupMenuShowingEventArgs : System.EventArgs
    {
        public PopupMenuShowingEventArgs(DevExpress.Utils.Menu.DXPopupMenu menu) { Menu = menu; }
        public DevExpress.Utils.Menu.DXPopupMenu Menu { get; set; }
    }
}
