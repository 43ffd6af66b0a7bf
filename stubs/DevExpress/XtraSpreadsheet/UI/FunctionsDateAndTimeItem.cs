// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsDateAndTimeItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsDateAndTimeItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
