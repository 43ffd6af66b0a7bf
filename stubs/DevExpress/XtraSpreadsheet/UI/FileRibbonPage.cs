// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FileRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FileRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
