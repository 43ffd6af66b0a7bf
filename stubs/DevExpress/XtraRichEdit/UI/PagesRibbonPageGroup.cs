// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.PagesRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class PagesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
