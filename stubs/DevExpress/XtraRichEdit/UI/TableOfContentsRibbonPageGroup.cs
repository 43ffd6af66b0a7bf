// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableOfContentsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableOfContentsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
