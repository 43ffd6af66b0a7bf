/*
 * Lists the inactive-day visibility options, with FirstLast as the zero default.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum CalendarInactiveDaysVisibility {
        FirstLast, Visible, Hidden
    }
}
