// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.GalleryChangeStyleItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class GalleryChangeStyleItem : SpreadsheetCommandBarGalleryItem
    {
    }
}
