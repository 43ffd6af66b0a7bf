// Stand-in for the DevExpress library: DevExpress.XtraEditors.ListBoxDrawItemEventArgs.
using System;

namespace DevExpress.XtraEditors
{
    /// <summary>An owner-drawn list item; Cache is the paint event's Graphics.</summary>
    public class ListBoxDrawItemEventArgs : EventArgs
    {
        public ListBoxDrawItemEventArgs(object cache, object item, System.Drawing.Rectangle bounds, int index) { Cache = cache; Item = item; Bounds = bounds; Index = index; }
        public object Cache { get; }
        public object Item { get; }
        public System.Drawing.Rectangle Bounds { get; }
        public int Index { get; }
        public bool Handled { get; set; }
    }
}
