// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.TablesRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class TablesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
