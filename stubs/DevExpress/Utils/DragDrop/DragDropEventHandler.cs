// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragDropEventHandler.

namespace DevExpress.Utils.DragDrop
{
    public delegate void DragDropEventHandler(object sender, DragDropEventArgs e);
}
