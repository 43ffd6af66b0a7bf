// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.IllustrationsRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class IllustrationsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
