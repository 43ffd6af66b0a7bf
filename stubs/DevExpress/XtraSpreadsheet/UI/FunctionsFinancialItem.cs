// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsFinancialItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsFinancialItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
