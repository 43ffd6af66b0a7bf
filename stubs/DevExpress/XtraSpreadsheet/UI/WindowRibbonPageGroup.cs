// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.WindowRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class WindowRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
