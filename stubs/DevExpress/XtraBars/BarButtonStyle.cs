// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonStyle.
namespace DevExpress.XtraBars
{
    public enum BarButtonStyle { Default, Check, DropDown, CheckDropDown }
}
