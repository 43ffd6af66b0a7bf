// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineWeightItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit bar editor item; it keeps its value and raises EditValueChanged.</summary>
    public class ChangeFloatingObjectOutlineWeightItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
