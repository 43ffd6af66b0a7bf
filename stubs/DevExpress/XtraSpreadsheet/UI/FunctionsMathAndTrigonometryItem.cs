// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsMathAndTrigonometryItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsMathAndTrigonometryItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
