// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.ReduceOperationType.
namespace DevExpress.XtraBars.Ribbon
{
    public enum ReduceOperationType { LargeButtons, SmallButtonsWithText, ButtonGroups, Gallery, CollapseGroup, CollapseItem }
}
