// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.PageBackgroundRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class PageBackgroundRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
