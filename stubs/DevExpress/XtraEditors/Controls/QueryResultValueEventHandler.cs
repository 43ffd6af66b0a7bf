// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.QueryResultValueEventHandler.
namespace DevExpress.XtraEditors.Controls
{
    public delegate void QueryResultValueEventHandler(object sender, QueryResultValueEventArgs e);
}
