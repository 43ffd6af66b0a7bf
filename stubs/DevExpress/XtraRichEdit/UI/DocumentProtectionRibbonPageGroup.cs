// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DocumentProtectionRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class DocumentProtectionRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
