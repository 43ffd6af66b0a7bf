// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeFontColorItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeFontColorItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
