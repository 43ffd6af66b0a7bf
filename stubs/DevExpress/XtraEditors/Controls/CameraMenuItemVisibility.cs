// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.
namespace DevExpress.XtraEditors.Controls
{
    public enum CameraMenuItemVisibility { Auto, Always, Never }
}
