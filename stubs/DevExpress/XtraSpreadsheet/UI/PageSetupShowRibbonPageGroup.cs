// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.PageSetupShowRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class PageSetupShowRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
