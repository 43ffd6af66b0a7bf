// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class StylesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
