// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.GalleryFormatAsTableItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class GalleryFormatAsTableItem : SpreadsheetCommandBarButtonGalleryDropDownItem
    {
    }
}
