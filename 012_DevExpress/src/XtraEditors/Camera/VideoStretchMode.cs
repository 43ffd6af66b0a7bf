/*
 * Lists five video stretch modes, with Default as zero and None as four.
 */
namespace DevExpress.XtraEditors.Camera {
    public enum VideoStretchMode {
        Default,
        ZoomOutside,
        ZoomInside,
        Stretch,
        None
    }
}
