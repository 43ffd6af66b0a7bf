// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DeleteCommentsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class DeleteCommentsItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
