/*
 * Declares the handler delegate that takes a sender and a CalendarContextButtonCustomizeEventArgs.
 */
namespace DevExpress.XtraEditors.Controls {
    public delegate void CalendarContextButtonCustomizeEventHandler(object sender, CalendarContextButtonCustomizeEventArgs e);
}
