/*
 * Keeps all CalendarPainter drawing and only supplies the Vista date-edit header and footer
 * painters, creating a new one on each read.
 */
namespace DevExpress.XtraEditors.Drawing {
    public class VistaDateEditCalendarObjectPainter : CalendarPainter {
        public override CalendarHeaderObjectPainter HeaderPainter { get { return new VistaDateEditCalendarHeaderObjectPainter(); } }
        public override CalendarFooterObjectPainter FooterPainter { get { return new VistaDateEditCalendarFooterObjectPainter(); } }
    }
}
