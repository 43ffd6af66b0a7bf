// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ToggleShowVerticalRulerItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit check bar item; the stand-in's rich edit control takes no formatting command, so it only keeps its state and raises ItemClick.</summary>
    public class ToggleShowVerticalRulerItem : DevExpress.XtraBars.BarCheckItem
    {
    }
}
