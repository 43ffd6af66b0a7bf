// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.
namespace DevExpress.XtraGrid.Views.Base
{
    public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedCell, ShowForFocusedRow, ShowOnlyInEditor }
}
