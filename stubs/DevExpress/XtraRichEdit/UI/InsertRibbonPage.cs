// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.InsertRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class InsertRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
