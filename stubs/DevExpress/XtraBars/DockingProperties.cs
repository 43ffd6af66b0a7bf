// Stand-in for the DevExpress library: DevExpress.XtraBars.DockingProperties.
namespace DevExpress.XtraBars
{
    public class DockingProperties
    {
        public DevExpress.XtraBars.Docking2010.Views.DockingViewStyle ViewStyle { get; set; }
    }
}
