// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FormulaDefinedNamesRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FormulaDefinedNamesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
