// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.OutlineRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class OutlineRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
