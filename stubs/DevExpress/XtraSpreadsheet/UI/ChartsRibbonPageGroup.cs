// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChartsRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChartsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
