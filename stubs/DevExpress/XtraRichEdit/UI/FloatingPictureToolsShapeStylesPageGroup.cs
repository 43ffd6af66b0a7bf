// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsShapeStylesPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class FloatingPictureToolsShapeStylesPageGroup : DevExpress.XtraBars.BarSubItem
    {
    }
}
