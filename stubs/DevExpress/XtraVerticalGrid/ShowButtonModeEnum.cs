// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.ShowButtonModeEnum.
namespace DevExpress.XtraVerticalGrid
{
    public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedCell, ShowForFocusedRecord, ShowForFocusedRow, ShowOnlyInEditor }
}
