// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableDrawBordersRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableDrawBordersRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
