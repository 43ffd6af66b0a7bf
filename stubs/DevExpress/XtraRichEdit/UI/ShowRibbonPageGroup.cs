// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ShowRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class ShowRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
