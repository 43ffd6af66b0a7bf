// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignNavigationRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterToolsDesignNavigationRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
