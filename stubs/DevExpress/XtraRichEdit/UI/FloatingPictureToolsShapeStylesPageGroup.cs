// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsShapeStylesPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class FloatingPictureToolsShapeStylesPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
