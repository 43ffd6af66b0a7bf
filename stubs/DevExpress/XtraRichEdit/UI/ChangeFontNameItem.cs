// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeFontNameItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit bar editor item; it keeps its value and raises EditValueChanged.</summary>
    public class ChangeFontNameItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
