/*
 * Adds nothing to CalendarObjectPainter; FluentCalendarPainter returns it for each grid.
 */
namespace DevExpress.XtraEditors.Drawing {
    public class FluentCalendarObjectPainter : CalendarObjectPainter {
    }
}
