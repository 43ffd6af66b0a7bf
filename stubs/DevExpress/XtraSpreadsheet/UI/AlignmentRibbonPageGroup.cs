// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.UI.AlignmentRibbonPageGroup.
namespace DevExpress.XtraSpreadsheet.UI
{
    public class AlignmentRibbonPageGroup : DevExpress.XtraBars.Ribbon.RibbonPageGroup
    {
    }
}
