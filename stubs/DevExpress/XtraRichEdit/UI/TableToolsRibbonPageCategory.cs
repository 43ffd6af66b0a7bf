// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableToolsRibbonPageCategory.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableToolsRibbonPageCategory : DevExpress.XtraBars.Ribbon.RibbonPageCategory
    {
    }
}
