// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsRibbonPageCategory.
namespace DevExpress.XtraRichEdit.UI
{
    public class FloatingPictureToolsRibbonPageCategory : DevExpress.XtraBars.Ribbon.RibbonPageCategory
    {
    }
}
