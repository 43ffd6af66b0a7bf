// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DocumentCommentRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class DocumentCommentRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
