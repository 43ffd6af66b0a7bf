// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.MailingsRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class MailingsRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
