// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsInformationItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsInformationItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
