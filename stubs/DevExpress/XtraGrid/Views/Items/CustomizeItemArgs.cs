// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.CustomizeItemArgs.
using System;

namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>A row's HTML item before it shows; the stand-in's element is the item's root.</summary>
    public class CustomizeItemArgs : EventArgs
    {
        public CustomizeItemArgs(int rowHandle, object row, DevExpress.Utils.Html.DxHtmlElement element) { RowHandle = rowHandle; Row = row; Element = element; }
        public int RowHandle { get; }
        public object Row { get; }
        public DevExpress.Utils.Html.DxHtmlElement Element { get; }
    }
}
