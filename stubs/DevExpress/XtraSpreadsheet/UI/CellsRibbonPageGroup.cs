// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.CellsRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class CellsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
