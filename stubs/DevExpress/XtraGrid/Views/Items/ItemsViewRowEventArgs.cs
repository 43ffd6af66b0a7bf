// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.ItemsViewRowEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>A row of an items view: its handle and its data object.</summary>
    public class ItemsViewRowEventArgs : EventArgs
    {
        public ItemsViewRowEventArgs(int rowHandle, object row) { RowHandle = rowHandle; Row = row; }
        public int RowHandle { get; }
        public object Row { get; }
    }
}
