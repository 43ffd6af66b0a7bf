// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class SymbolsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
