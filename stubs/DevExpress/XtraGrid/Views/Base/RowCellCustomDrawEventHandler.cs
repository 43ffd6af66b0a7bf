// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);
}
