// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarButtonGalleryDropDownItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandBarButtonGalleryDropDownItem : SpreadsheetCommandBarButtonItem
    {
    }
}
