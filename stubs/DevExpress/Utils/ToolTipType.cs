// Stand-in for the DevExpress library: DevExpress.Utils.ToolTipType.
namespace DevExpress.Utils
{
    public enum ToolTipType { Default, Standard, SuperTip, Flyout }
}
