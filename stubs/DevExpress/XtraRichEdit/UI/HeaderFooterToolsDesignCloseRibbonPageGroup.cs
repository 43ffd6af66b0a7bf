// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignCloseRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterToolsDesignCloseRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
