// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.DataRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class DataRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
