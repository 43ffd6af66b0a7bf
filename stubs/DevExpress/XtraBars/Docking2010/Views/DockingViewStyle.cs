// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.
namespace DevExpress.XtraBars.Docking2010.Views
{
    public enum DockingViewStyle { Default, Classic, Light, Style2013, Modern, VS2010 }
}
