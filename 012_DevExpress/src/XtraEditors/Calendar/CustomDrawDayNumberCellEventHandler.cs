/*
 * Declares the handler delegate that takes a sender and a CustomDrawDayNumberCellEventArgs.
 */
namespace DevExpress.XtraEditors.Calendar {
    public delegate void CustomDrawDayNumberCellEventHandler(object sender, CustomDrawDayNumberCellEventArgs e);
}
