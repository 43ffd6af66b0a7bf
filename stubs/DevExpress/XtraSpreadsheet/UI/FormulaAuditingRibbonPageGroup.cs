// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FormulaAuditingRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FormulaAuditingRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
