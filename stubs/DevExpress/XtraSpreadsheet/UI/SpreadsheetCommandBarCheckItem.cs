// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarCheckItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandBarCheckItem : DevExpress.XtraBars.BarCheckItem
    {
        public string CommandName { get; set; } = "";
        public string ButtonGroupTag { get; set; } = "";
        public bool CaptionDependOnUnits { get; set; }
    }
}
