// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ShowAllFieldResultsItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A mail-merge bar item; the stand-in's rich edit control has no merge fields, so it only raises ItemClick.</summary>
    public class ShowAllFieldResultsItem : DevExpress.XtraBars.BarButtonItem
    {
    }
}
