// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FormulaCalculationRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FormulaCalculationRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
