// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.IllustrationsRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class IllustrationsRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
