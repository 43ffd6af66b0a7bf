// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableStylesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
