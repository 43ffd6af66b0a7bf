// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeFloatingObjectTextWrapTypeItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeFloatingObjectTextWrapTypeItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
