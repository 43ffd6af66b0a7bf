// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ReviewRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class ReviewRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
