// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ZoomRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class ZoomRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
