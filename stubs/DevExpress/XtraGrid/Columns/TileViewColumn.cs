// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.TileViewColumn.

namespace DevExpress.XtraGrid.Columns
{
    public class TileViewColumn : GridColumn
    {
    }
}
