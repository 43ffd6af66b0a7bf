// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.PreviousCommentItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit bar item; the stand-in's rich edit control takes no formatting command, so it only raises ItemClick.</summary>
    public class PreviousCommentItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
