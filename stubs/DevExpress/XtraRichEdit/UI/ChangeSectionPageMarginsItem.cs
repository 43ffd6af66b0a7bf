// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeSectionPageMarginsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeSectionPageMarginsItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
