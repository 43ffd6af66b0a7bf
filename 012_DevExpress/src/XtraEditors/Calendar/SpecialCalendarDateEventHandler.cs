/*
 * Declares the handler delegate that takes a sender and a SpecialCalendarDateEventArgs.
 */
namespace DevExpress.XtraEditors.Calendar {
    public delegate void SpecialCalendarDateEventHandler(object sender, SpecialCalendarDateEventArgs e);
}
