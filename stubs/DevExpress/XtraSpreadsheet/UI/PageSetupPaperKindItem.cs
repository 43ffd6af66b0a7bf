// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.PageSetupPaperKindItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class PageSetupPaperKindItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
