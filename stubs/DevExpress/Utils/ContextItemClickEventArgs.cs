// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemClickEventArgs.

namespace DevExpress.Utils
{
    public class ContextItemClickEventArgs : System.EventArgs
    {
        public ContextItemClickEventArgs(ContextItem item, object dataItem) { Item = item; DataItem = dataItem; }
        public ContextItem Item { get; }
        public object DataItem { get; }
    }
}
