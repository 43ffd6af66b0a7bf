// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventHandler.
namespace DevExpress.XtraBars.Docking2010.Views
{
    public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
}
