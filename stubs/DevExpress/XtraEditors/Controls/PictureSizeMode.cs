// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.PictureSizeMode.
namespace DevExpress.XtraEditors.Controls
{
    public enum PictureSizeMode { Clip, Stretch, Zoom, StretchHorizontal, StretchVertical, Squeeze }
}
