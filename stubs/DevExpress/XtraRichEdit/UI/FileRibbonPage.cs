// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FileRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class FileRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
