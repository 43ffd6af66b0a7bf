/*
 * Declares a contract that exposes one read-only object of type IBreadCrumbBehaviorProperties.
 */
namespace DevExpress.XtraEditors.Behaviors {
    public interface IBreadCrumbBehavior {
        IBreadCrumbBehaviorProperties Properties { get; }
    }
}
