// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.IncreaseIndentItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit bar item; the stand-in's rich edit control takes no formatting command, so it only raises ItemClick.</summary>
    public class IncreaseIndentItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
