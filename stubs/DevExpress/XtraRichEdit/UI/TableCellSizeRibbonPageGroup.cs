// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableCellSizeRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableCellSizeRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
