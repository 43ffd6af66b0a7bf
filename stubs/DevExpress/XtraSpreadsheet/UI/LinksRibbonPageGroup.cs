// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.LinksRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class LinksRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
