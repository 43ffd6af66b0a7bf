// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXMenuItemPriority.
namespace DevExpress.Utils.Menu
{
    public enum DXMenuItemPriority { Low, Normal, High }
}
