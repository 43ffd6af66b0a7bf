// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeFontNameItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeFontNameItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
