// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnEventHandler.
namespace DevExpress.XtraGrid.Views.Base
{
    public delegate void ColumnEventHandler(object sender, ColumnEventArgs e);
}
