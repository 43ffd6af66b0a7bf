// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ToggleTableAutoFitItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ToggleTableAutoFitItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
