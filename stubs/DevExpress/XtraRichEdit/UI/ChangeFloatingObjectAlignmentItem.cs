// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeFloatingObjectAlignmentItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeFloatingObjectAlignmentItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
