// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.PageSetupPrintRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class PageSetupPrintRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
