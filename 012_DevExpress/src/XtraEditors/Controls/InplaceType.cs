/*
 * Lists four placements, Standalone at zero, then Grid, Bars and Layout.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum InplaceType {
        Standalone,
        Grid,
        Bars,
        Layout
    }
}
