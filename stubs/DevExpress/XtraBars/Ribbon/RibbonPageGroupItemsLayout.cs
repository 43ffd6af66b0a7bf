// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroupItemsLayout.
namespace DevExpress.XtraBars.Ribbon
{
    public enum RibbonPageGroupItemsLayout { Default, OneRow, TwoRows, ThreeRows }
}
