/*
 * Lists the Horizontal and Vertical kinds, with Horizontal as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum ProgressKind {
        Horizontal, Vertical
    }
}
