// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsArrangePageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class FloatingPictureToolsArrangePageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
