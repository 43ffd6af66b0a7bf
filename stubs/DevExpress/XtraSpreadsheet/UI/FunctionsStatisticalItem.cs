// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsStatisticalItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsStatisticalItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
