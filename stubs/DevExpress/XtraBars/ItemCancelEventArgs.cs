// Stand-in for the DevExpress library: DevExpress.XtraBars.ItemCancelEventArgs.

namespace DevExpress.XtraBars
{
    public class ItemCancelEventArgs : System.ComponentModel.CancelEventArgs
    {
        public ItemCancelEventArgs(BarItem item) { Item = item; }
        public BarItem Item { get; }
    }
}
