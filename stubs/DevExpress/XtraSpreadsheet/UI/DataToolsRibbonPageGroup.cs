// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.DataToolsRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class DataToolsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
