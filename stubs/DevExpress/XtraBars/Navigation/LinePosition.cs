// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.LinePosition.
namespace DevExpress.XtraBars.Navigation
{
    public enum LinePosition { Default, Top, Bottom }
}
