// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FontRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class FontRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
