// Stand-in for the DevExpress library: DevExpress.XtraBars.BarToggleSwitchItem.
namespace DevExpress.XtraBars
{
    /// <summary>A toggle switch in a bar: a check item.</summary>
    public class BarToggleSwitchItem : BarCheckItem { }
}
