// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FontRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FontRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
