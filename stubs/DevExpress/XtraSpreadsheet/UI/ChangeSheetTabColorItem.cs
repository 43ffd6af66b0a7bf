// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeSheetTabColorItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeSheetTabColorItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
