// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.ItemDragStyle.
namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    public enum ItemDragStyle { Default, Outline, DockingHints }
}
