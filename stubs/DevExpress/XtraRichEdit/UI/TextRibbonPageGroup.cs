// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TextRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TextRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
