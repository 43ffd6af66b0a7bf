// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ChangeCellFillColorItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ChangeCellFillColorItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
