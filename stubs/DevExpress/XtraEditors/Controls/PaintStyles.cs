// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.PaintStyles.
namespace DevExpress.XtraEditors.Controls
{
    public enum PaintStyles
    {
        Default, Light
    }
}
