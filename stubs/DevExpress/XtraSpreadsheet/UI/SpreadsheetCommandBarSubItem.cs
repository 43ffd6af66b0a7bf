// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarSubItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandBarSubItem : DevExpress.XtraBars.BarSubItem
    {
        public string CommandName { get; set; } = "";
        public string ButtonGroupTag { get; set; } = "";
    }
}
