// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.CaptionsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class CaptionsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
