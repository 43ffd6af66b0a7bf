// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragOverEventHandler.

namespace DevExpress.Utils.DragDrop
{
    public delegate void DragOverEventHandler(object sender, DragOverEventArgs e);
}
