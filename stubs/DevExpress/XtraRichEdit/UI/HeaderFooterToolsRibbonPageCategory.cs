// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsRibbonPageCategory.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterToolsRibbonPageCategory : DevExpress.XtraBars.Ribbon.RibbonPageCategory
    {
    }
}
