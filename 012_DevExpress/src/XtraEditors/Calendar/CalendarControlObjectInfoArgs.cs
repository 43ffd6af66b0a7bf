/*
 * Bundles what is needed to paint one calendar object: its view info, the calendar-wide paint
 * args, and the cursor position in the calendar's client coordinates, sampled once at
 * construction.
 */
using DevExpress.XtraEditors.Calendar;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Controls;
using DevExpress.Data.Helpers;
using System.Drawing.Drawing2D;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.XtraEditors.SvgImageViewHitTest;
using DevExpress.Utils.Extensions;
namespace DevExpress.XtraEditors.Calendar {
	public class CalendarControlObjectInfoArgs : DevExpress.Utils.Drawing.ObjectInfoArgs {
		public CalendarControlObjectInfoArgs(CalendarControlInfoArgs calendarInfo, CalendarObjectViewInfoBase viewInfo) {
			ViewInfo = viewInfo;
			CalendarInfoArgs = calendarInfo;
			// ViewInfo is assigned first because the cursor point is converted through
			// ViewInfo.Calendar, so a null viewInfo fails here. The point is a snapshot and does
			// not follow later mouse moves.
			MousePosition = ViewInfo.Calendar.PointToClient(Control.MousePosition);
		}
		/// <summary>
		/// Same as the first constructor, but also hands the graphics cache to the base.
		/// </summary>
		public CalendarControlObjectInfoArgs(CalendarControlInfoArgs calendarInfo, CalendarObjectViewInfoBase viewInfo, DevExpress.Utils.Drawing.GraphicsCache cache) : base(cache) {
			ViewInfo = viewInfo;
			CalendarInfoArgs = calendarInfo;
			MousePosition = ViewInfo.Calendar.PointToClient(Control.MousePosition);
		}
		public Point MousePosition { get; set; }
		public CalendarControlInfoArgs CalendarInfoArgs { get; set; }
		public CalendarObjectViewInfoBase ViewInfo { get; private set; }
		/// <summary>
		/// Read through ViewInfo on each access rather than stored.
		/// </summary>
		public CalendarViewInfoBase CalendarInfo { get { return ViewInfo.CalendarInfo; } }
		public CalendarControlBase Calendar { get { return this.CalendarInfo.Calendar; } }
	}
}
