// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableMergeRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableMergeRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
