// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.Menu.RichEditPopupMenu.
namespace DevExpress.XtraRichEdit.Menu
{
    /// <summary>The rich edit control's context menu.</summary>
    public class RichEditPopupMenu : DevExpress.Utils.Menu.DXPopupMenu
    {
    }
}
