// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemEventArgs.
using System;

namespace DevExpress.XtraEditors
{
    public class TileItemEventArgs : EventArgs
    {
        public TileItemEventArgs(TileItem item) { Item = item; }
        public TileItem Item { get; }
    }
}
