// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandGalleryItem : DevExpress.XtraBars.Ribbon.GalleryItem
    {
        public string CommandName { get; set; } = "";
        public bool AlwaysUpdateDescription { get; set; }
        public bool CaptionAsValue { get; set; }
        public bool IsEmptyHint { get; set; }
    }
}
