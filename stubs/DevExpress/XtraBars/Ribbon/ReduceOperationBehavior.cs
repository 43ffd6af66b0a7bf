// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.ReduceOperationBehavior.
namespace DevExpress.XtraBars.Ribbon
{
    public enum ReduceOperationBehavior { Default, Single, UntilAvailable }
}
