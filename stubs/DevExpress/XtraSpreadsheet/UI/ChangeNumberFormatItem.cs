// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeNumberFormatItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeNumberFormatItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
