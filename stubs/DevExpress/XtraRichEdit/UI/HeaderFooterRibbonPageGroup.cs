// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
