// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    /// <summary>A ribbon button that runs the spreadsheet command named by CommandName (through its bar controller).</summary>
    public class SpreadsheetCommandBarButtonItem : DevExpress.XtraBars.BarButtonItem
    {
        public string CommandName { get; set; } = "";
        public string ButtonGroupTag { get; set; } = "";
    }
}
