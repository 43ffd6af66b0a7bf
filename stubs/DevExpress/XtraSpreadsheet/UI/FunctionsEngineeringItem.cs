// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsEngineeringItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsEngineeringItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
