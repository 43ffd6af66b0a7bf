// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeBorderLineStyleItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeBorderLineStyleItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
