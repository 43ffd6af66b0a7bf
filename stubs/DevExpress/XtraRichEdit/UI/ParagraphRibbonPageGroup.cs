// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class ParagraphRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
