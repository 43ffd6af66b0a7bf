// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.PopupMenuStyle.
namespace DevExpress.XtraEditors.Controls
{
    public enum PopupMenuStyle
    {
        Default, Classic, RadialMenu
    }
}
