// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableAlignmentRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableAlignmentRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
