// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DocumentViewsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class DocumentViewsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
