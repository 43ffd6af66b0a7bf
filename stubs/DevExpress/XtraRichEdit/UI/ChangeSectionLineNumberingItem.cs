// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeSectionLineNumberingItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeSectionLineNumberingItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
