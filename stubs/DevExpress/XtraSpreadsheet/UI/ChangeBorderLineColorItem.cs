// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeBorderLineColorItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeBorderLineColorItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
