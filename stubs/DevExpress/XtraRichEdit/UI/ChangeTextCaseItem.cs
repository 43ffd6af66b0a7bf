// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeTextCaseItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeTextCaseItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
