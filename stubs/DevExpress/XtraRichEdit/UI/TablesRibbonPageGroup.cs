// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.TablesRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class TablesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
