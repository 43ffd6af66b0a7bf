// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ArrangeRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ArrangeRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
