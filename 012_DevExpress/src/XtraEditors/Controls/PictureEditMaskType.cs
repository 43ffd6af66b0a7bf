/*
 * Numbers four mask types explicitly, with None as three rather than zero, so a
 * default-initialized value is Circle.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum PictureEditMaskType {
        Circle = 0,
        RoundedRect = 1,
        Custom = 2,
        None = 3
    }
}
