// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarDragDrop.
namespace DevExpress.XtraNavBar
{
    [System.Flags]
    public enum NavBarDragDrop { Default = 0, None = 1, AllowDrag = 2, AllowDrop = 4, AllowOuterDrop = 8, AllowOutsideDrop = 8, AllowAll = AllowDrag | AllowDrop | AllowOuterDrop }
}
