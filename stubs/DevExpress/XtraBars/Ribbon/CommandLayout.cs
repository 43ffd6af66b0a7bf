// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.CommandLayout.
namespace DevExpress.XtraBars.Ribbon
{
    public enum CommandLayout { Classic, Simplified }
}
