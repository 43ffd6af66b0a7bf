// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ViewRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class ViewRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
