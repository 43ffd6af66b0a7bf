// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.PageLayoutRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class PageLayoutRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
