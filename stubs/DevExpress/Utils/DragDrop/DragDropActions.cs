// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragDropActions.
using System;

namespace DevExpress.Utils.DragDrop
{
    [Flags]
    public enum DragDropActions { None = 0, Copy = 1, Move = 2, Link = 4, Scroll = 8, All = Copy | Move | Link | Scroll }
}
