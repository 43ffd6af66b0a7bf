/*
 * Lists the StartWith and Contains filter modes, with StartWith as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditPopupFilterMode {
        StartWith,
        Contains
    }
}
