// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.HeaderFooterToolsDesignRibbonPage.
namespace DevExpress.XtraRichEdit.UI
{
    public class HeaderFooterToolsDesignRibbonPage : DevExpress.XtraBars.Ribbon.RibbonPage
    {
    }
}
