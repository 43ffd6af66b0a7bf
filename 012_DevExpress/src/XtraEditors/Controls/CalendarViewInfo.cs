/*
 * Supplies the layout pieces for a calendar control: a header, a footer and a right-side area that
 * the base layout builds through these factory overrides. Row and column counts of zero are raised
 * to one. Per-calendar headers appear only when month headers are also shown.
 */
using DevExpress.Skins;
using DevExpress.XtraEditors.Calendar;
namespace DevExpress.XtraEditors.Controls {
	public class CalendarViewInfo : CalendarViewInfoBase {
		public CalendarViewInfo(CalendarControlBase owner) : base(owner) { }
		protected CalendarControl Calendar { get { return (CalendarControl)base.Calendar; } }
		/// <summary>
		/// A zero count from the control is raised to one, so the layout always has at least one
		/// row; columns follow the same rule.
		/// </summary>
		protected override int RowCount { get { return Calendar.RowCount == 0 ? 1 : Calendar.RowCount; } }
		protected override int ColumnCount { get { return Calendar.ColumnCount == 0 ? 1 : Calendar.ColumnCount; } }
		protected override CalendarHeaderViewInfoBase CreateHeaderInfo() {
			return new CalendarHeaderViewInfo(this);
		}
		protected override CalendarFooterViewInfoBase CreateFooterInfo() {
			return new CalendarFooterViewInfo(this);
		}
		protected internal override bool ShowCalendarHeader(int index) { return base.ShowCalendarHeader(index) && ShowMonthHeaders; }
		protected override CalendarAreaViewInfoBase CreateRightAreaInfo() {
			return new VistaCalendarRightAreaViewInfo(this);
		}
		/// <summary>
		/// The cast works because CreateRightAreaInfo returns this type; an override returning
		/// another area type would make this throw.
		/// </summary>
		protected internal override void UpdateClock() {
			((VistaCalendarRightAreaViewInfo)RightArea).UpdateClock();
		}
	}
}
