// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeTableBordersItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeTableBordersItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
