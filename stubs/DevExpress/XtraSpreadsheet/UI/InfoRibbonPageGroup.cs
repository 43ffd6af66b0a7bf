// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.InfoRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class InfoRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
