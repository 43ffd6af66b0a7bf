// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeSectionColumnsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeSectionColumnsItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
