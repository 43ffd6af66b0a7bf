// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ViewRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ViewRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
