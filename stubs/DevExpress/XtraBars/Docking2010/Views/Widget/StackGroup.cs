// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.StackGroup.
namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>The root group of a widget view; only its orientation is kept.</summary>
    public class StackGroup : DevExpress.XtraBars.Docking2010.Views.Tabbed.DockingContainer
    {
    }
}
