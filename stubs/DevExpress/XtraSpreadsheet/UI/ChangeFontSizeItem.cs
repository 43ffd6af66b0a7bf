// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeFontSizeItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeFontSizeItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
