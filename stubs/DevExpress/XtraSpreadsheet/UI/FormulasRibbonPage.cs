// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FormulasRibbonPage.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FormulasRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
