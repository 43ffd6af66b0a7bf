// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsTextItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsTextItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
