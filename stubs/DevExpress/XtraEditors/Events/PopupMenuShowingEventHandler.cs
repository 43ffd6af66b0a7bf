// Stand-in for the DevExpress library: DevExpress.XtraEditors.Events.PopupMenuShowingEventHandler.
namespace DevExpress.XtraEditors.Events
{
    public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
}
