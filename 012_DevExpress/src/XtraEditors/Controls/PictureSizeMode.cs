/*
 * Numbers six size modes explicitly, with Clip as zero and therefore the default.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum PictureSizeMode { 
        Clip = 0,
        Stretch = 1,
        Zoom = 2,
        StretchHorizontal = 3,
        StretchVertical = 4,
        Squeeze = 5
    }
}
