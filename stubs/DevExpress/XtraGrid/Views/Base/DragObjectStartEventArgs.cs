// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.DragObjectStartEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    public class DragObjectStartEventArgs : EventArgs
    {
        public DragObjectStartEventArgs(object dragObject) { DragObject = dragObject; }
        public object DragObject { get; }
        public bool Allow { get; set; } = true;
    }
}
