// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsCompatibilityItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsCompatibilityItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
