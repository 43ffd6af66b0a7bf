/*
 * Declares settable properties that bind a BreadCrumbEdit to display and value member names and to
 * an events object.
 */
namespace DevExpress.XtraEditors.Behaviors {
    public interface IBreadCrumbBehaviorProperties {
        BreadCrumbEdit BreadCrumbControl { get; set; }
        string DisplayMember { get; set; }
        string ValueMember { get; set; }
        BreadCrumbEvents Events { get; set; }
    }
}
