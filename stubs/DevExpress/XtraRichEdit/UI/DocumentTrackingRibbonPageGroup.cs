// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DocumentTrackingRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class DocumentTrackingRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
