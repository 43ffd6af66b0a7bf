/*
 * Lists the Default, Single and Multiple check modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditCheckMode {
        Default,
        Single,
        Multiple,
    }
}
