// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandBarGalleryItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandBarGalleryItem : DevExpress.XtraBars.RibbonGalleryBarItem
    {
        public string CommandName { get; set; } = "";
    }
}
