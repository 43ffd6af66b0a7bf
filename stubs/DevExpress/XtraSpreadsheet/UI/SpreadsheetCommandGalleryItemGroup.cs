// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SpreadsheetCommandGalleryItemGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SpreadsheetCommandGalleryItemGroup : DevExpress.XtraBars.Ribbon.GalleryItemGroup
    {
        public string CommandName { get; set; } = "";
    }
}
