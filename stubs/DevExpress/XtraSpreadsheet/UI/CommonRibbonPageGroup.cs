// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.CommonRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class CommonRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
