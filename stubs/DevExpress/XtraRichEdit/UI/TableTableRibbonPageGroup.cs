// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TableTableRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TableTableRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
