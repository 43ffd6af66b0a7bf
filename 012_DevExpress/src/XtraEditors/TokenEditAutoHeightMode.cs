/*
 * Lists the Default, Expand and RestrictedExpand height modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditAutoHeightMode {
        Default,
        Expand,
        RestrictedExpand,
    }
}
