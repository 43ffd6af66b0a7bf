// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ItemCheckingEventHandler.
namespace DevExpress.XtraEditors.Controls
{
    public delegate void ItemCheckingEventHandler(object sender, ItemCheckingEventArgs e);
}
