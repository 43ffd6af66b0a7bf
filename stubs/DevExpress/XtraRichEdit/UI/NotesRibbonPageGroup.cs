// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.NotesRibbonPageGroup.
namespace DevExpress.XtraRichEdit.UI
{
    public class NotesRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
