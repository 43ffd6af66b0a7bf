// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragDropBehavior.

namespace DevExpress.Utils.DragDrop
{
    /// <summary>Row drag and drop of a view; the stand-in grid drags no rows, so the events are kept for their handlers.</summary>
    public class DragDropBehavior
    {
        public DragDropBehaviorProperties Properties { get; } = new DragDropBehaviorProperties();
        public event DragOverEventHandler DragOver;
        public event DragDropEventHandler DragDrop;
    }
}
