// Stand-in for the DevExpress library: DevExpress.Utils.Locations.
namespace DevExpress.Utils
{
    public enum Locations { Default, Top, Left, Right, Bottom }
}
