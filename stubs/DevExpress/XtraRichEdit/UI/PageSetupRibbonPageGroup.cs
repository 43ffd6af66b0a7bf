// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.PageSetupRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class PageSetupRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
