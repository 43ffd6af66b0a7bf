// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.SortAndFilterRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class SortAndFilterRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
