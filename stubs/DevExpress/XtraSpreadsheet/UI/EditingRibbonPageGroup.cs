// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.EditingRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class EditingRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
