// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.HomeRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class HomeRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
