// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.PageLayoutRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class PageLayoutRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
