/*
 * Lists the visibility choices Auto, Always and Never, with Auto as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum CameraMenuItemVisibility {
        Auto, Always, Never
    }
}
