// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.StylesRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class StylesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
