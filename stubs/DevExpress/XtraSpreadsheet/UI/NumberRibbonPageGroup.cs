// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.NumberRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class NumberRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
