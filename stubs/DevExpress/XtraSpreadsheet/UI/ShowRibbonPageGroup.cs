// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ShowRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ShowRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
