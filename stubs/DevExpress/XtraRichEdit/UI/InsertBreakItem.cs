// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.InsertBreakItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class InsertBreakItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
