/*
 * Lists four slider hit regions, with None as zero.
 */
using DevExpress.Utils.Gesture;
namespace DevExpress.XtraEditors.Controls {
    public enum ImageSliderHitTest {
        None,
        LeftButton,
        RightButton,
        Image
    }
}
