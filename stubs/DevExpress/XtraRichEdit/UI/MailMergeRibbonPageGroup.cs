// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.MailMergeRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class MailMergeRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
