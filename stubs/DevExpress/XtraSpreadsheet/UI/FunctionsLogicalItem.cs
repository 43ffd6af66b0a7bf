// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsLogicalItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsLogicalItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
