// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionsLookupAndReferenceItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionsLookupAndReferenceItem : DevExpress.XtraBars.BarSubItem
    {
    }
}
