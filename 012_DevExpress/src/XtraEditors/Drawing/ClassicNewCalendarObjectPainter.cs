/*
 * Adds nothing to CalendarObjectPainter; ClassicNewCalendarPainter returns it for each grid.
 */
namespace DevExpress.XtraEditors.Drawing {
    public class ClassicNewCalendarObjectPainter : CalendarObjectPainter {
    }
}
