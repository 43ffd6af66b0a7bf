// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.PopupMenuShowingEventHandler.
namespace DevExpress.XtraRichEdit
{
    public delegate void PopupMenuShowingEventHandler(object sender, PopupMenuShowingEventArgs e);
}
