// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardSubItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class FloatingObjectBringForwardSubItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
