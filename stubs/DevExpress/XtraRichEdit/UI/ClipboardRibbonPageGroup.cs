// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class ClipboardRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
