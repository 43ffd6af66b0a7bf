// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.ChangeTableBorderLineStyleItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>A rich-edit bar editor item; it keeps its value and raises EditValueChanged.</summary>
    public class ChangeTableBorderLineStyleItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
