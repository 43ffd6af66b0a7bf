// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsWebItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsWebItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
