/*
 * Numbers twelve mask layout modes explicitly: Default is zero, ZoomInside one and Stretch two,
 * and nine anchor positions take three to eleven.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum PictureEditMaskLayoutMode {
        Default = 0,
        ZoomInside = 1,
        Stretch = 2,
        BottomCenter = 3,
        BottomLeft = 4,
        BottomRight = 5,
        MiddleCenter = 6,
        MiddleLeft = 7,
        MiddleRight = 8,
        TopCenter = 9,
        TopLeft = 10,
        TopRight = 11
    }
}
