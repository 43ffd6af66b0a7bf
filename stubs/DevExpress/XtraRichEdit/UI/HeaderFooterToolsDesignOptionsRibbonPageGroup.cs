// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignOptionsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterToolsDesignOptionsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
