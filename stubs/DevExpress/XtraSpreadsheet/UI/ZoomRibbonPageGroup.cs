// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ZoomRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ZoomRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
