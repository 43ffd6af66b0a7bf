// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ToggleTextCaseItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit check bar item; the stand-in's rich edit control takes no formatting command, so it only keeps Checked and raises ItemClick.</summary>
    public class ToggleTextCaseItem : DevExpress.XtraBars.BarCheckItem
    {
    }
}
