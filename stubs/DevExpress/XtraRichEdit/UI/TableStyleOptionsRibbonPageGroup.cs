// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableStyleOptionsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
