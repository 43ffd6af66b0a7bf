// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableLayoutRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableLayoutRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
