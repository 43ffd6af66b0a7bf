// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.ExpandElementMode.
namespace DevExpress.XtraBars.Navigation
{
    public enum ExpandElementMode { Single, Multiple }
}
