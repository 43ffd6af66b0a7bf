// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ToggleDifferentOddAndEvenPagesItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit check bar item; the stand-in's rich edit control takes no formatting command, so it only keeps its state and raises ItemClick.</summary>
    public class ToggleDifferentOddAndEvenPagesItem : DevExpress.XtraBars.BarCheckItem
    {
    }
}
