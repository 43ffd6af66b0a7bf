// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ReferencesRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class ReferencesRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
