/*
 * Numbers three resize modes explicitly, from Default at zero to FrameResize at two.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum ResizeMode { 
        Default = 0,
        LiveResize = 1,
        FrameResize = 2
    }
}
