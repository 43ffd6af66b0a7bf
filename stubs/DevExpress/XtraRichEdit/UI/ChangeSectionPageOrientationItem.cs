// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeSectionPageOrientationItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeSectionPageOrientationItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
