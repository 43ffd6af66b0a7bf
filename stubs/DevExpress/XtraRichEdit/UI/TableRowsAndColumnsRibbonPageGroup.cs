// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableRowsAndColumnsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableRowsAndColumnsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
