// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.ClipboardRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class ClipboardRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
