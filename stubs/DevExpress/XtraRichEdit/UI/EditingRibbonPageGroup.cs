// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class EditingRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
