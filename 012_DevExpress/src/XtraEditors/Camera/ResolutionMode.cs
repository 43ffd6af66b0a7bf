/*
 * Declares resolution modes numbered zero to three, and rotation angles whose numeric values equal
 * their degrees, so Rotate90 casts to 90.
 */
namespace DevExpress.XtraEditors.Camera {
    public enum ResolutionMode {
        Default = 0,
        LastUsed = 1,
        Manual = 2,
        Maximum = 3
    }
    public enum RotateAngle {
        RotateNone = 0,
        Rotate90 = 90,
        Rotate180 = 180,
        Rotate270 = 270
    }
}
