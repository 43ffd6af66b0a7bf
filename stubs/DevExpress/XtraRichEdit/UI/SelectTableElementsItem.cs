// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.SelectTableElementsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class SelectTableElementsItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
