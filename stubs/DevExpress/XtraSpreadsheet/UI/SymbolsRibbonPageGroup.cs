// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SymbolsRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SymbolsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
