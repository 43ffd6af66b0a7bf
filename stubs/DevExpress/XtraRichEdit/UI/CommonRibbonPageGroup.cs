// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class CommonRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
