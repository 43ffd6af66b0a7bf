// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingPictureToolsFormatPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class FloatingPictureToolsFormatPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
