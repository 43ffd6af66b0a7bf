// Stand-in for the DevExpress library: DevExpress.XtraBars.BarCheckStyles.
namespace DevExpress.XtraBars
{
    public enum BarCheckStyles { Standard, Radio }
}
