// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.FunctionLibraryRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class FunctionLibraryRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
