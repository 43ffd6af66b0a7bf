// Stand-in for the DevExpress library: DevExpress.XtraTreeList.ShowButtonModeEnum.
namespace DevExpress.XtraTreeList
{
    public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedCell, ShowForFocusedRow, ShowForFocusedNode, ShowOnlyInEditor }
}
