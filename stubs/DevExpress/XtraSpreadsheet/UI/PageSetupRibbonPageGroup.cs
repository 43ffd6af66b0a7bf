// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.PageSetupRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class PageSetupRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
