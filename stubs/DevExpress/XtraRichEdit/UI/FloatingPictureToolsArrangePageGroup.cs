// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsArrangePageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class FloatingPictureToolsArrangePageGroup : DevExpress.XtraBars.BarSubItem
    {
    }
}
