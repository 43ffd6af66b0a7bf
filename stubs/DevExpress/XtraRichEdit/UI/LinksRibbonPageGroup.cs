// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.LinksRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class LinksRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
