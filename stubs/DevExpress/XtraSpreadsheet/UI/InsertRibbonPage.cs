// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.InsertRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class InsertRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
