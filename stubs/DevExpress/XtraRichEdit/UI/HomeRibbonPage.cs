// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HomeRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class HomeRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
