// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.DeleteTableElementsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class DeleteTableElementsItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
