// Stand-in for the DevExpress library: DevExpress.Utils.DragDrop.DragOverEventArgs.
using System;

namespace DevExpress.Utils.DragDrop
{
    public class DragOverEventArgs : EventArgs
    {
        public DragOverEventArgs(object source, object target, object data) { Source = source; Target = target; Data = data; }
        public object Source { get; }
        public object Target { get; }
        public object Data { get; }
        public T GetData<T>() { return Data is T t ? t : default(T); }
        public DragDropActions Action { get; set; }
        public InsertType InsertType { get; set; }
        public bool Handled { get; set; }
    }
}
