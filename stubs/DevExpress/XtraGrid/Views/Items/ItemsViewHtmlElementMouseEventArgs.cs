// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Items.ItemsViewHtmlElementMouseEventArgs.

namespace DevExpress.XtraGrid.Views.Items
{
    /// <summary>A mouse click on an element of a row's HTML item.</summary>
    public class ItemsViewHtmlElementMouseEventArgs : DevExpress.Utils.Html.DxHtmlElementMouseEventArgs
    {
        public ItemsViewHtmlElementMouseEventArgs(DevExpress.Utils.Html.DxHtmlElementBase element, int rowHandle, object row, System.Windows.Forms.MouseEventArgs mouse) : base(element)
        { RowHandle = rowHandle; Row = row; Button = mouse.Button; X = mouse.X; Y = mouse.Y; }
        public int RowHandle { get; }
        public object Row { get; }
        public System.Windows.Forms.MouseButtons Button { get; }
        public int X { get; }
        public int Y { get; }
    }
}
