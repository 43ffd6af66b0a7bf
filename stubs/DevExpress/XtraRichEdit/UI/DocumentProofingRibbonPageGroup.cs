// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DocumentProofingRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class DocumentProofingRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
