// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.PopupMenuShowingEventArgs.
namespace DevExpress.XtraRichEdit
{
    /// <summary>The rich edit control's context menu about to open; a menu left empty stays closed.</summary>
    public class PopupMenuShowingEventArgs : System.EventArgs
    {
        public PopupMenuShowingEventArgs(DevExpress.XtraRichEdit.Menu.RichEditPopupMenu menu) { Menu = menu; }
        public DevExpress.XtraRichEdit.Menu.RichEditPopupMenu Menu { get; set; }
    }
}
