// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit sub-menu bar item.</summary>
    public class ChangeParagraphLineSpacingItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
