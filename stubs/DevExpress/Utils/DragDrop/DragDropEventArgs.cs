// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragDropEventArgs.

namespace DevExpress.Utils.DragDrop
{
    public class DragDropEventArgs : DragOverEventArgs
    {
        public DragDropEventArgs(object source, object target, object data) : base(source, target, data) { }
    }
}
