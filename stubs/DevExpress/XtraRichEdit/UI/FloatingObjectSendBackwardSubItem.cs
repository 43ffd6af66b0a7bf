// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardSubItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class FloatingObjectSendBackwardSubItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
