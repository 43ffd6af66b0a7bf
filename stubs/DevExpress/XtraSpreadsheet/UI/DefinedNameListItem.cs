// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.DefinedNameListItem.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class DefinedNameListItem : DevExpress.XtraBars.BarEditItem
    {
    }
}
