/*
 * Hosts the touch calendar for a DateTimeOffsetEdit popup. SetDate pushes a value's date and
 * offset into the handler, and ResultValue reads them back as a DateTimeOffset unless the popup
 * was cancelled.
 */
using System;
using System.ComponentModel;
using DevExpress.XtraEditors.Popups;
namespace DevExpress.XtraEditors.Popup {
	[ToolboxItem(false)]
	public class TouchPopupDateTimeOffsetEditForm : TouchPopupForm {
		public TouchPopupDateTimeOffsetEditForm(PopupBaseEdit ownerEdit)
			: base(ownerEdit) {
		}
		public DateTimeOffsetEdit DateTimeOffsetEdit { get { return (DateTimeOffsetEdit)OwnerEdit; } }
		protected override void CreateTouchCalendar() {
			TouchCalendar = new DateTimeOffsetEditTouchCalendar(this);
		}
		public override object ResultValue {
			get {
				if(IsCancel)
					return OldEditValue;
				return GetCurrentValue();
			}
		}
		/// <summary>
		/// The DateTimeOffset constructor can throw, for example for an offset beyond ±14 hours. In
		/// that case the previous value is returned if it is a DateTimeOffset, otherwise null.
		/// </summary>
		internal object GetCurrentValue() {
			var cal = TouchCalendar as DateTimeOffsetEditTouchCalendar;
			if(cal == null) return null;
			var date = cal.GetDateTimeFromContainer();
			var offset = cal.GetOffsetFromContainer();
			try {
				var value = new DateTimeOffset(date, offset);
				return value;
			}
			catch {
				return OldEditValue is DateTimeOffset 
					? (DateTimeOffset)OldEditValue :
					null;
			}
		}
		protected override bool IsNull(object value) {
			return !(value is DateTimeOffset);
		}
		/// <summary>
		/// Input that is not a DateTimeOffset becomes today's local midnight. The panels and
		/// OldEditValue are updated only once the calendar is initialized.
		/// </summary>
		public override void SetDate(object val) {
			DateTimeOffset value = IsNull(val) ? new DateTimeOffset(DateTime.Now.Date) : (DateTimeOffset)val;
			var handler = (DateTimeOffsetEditTouchCalendarHandler)TouchCalendar.Handler;
			handler.SelectedDate = value.DateTime;
			handler.Offset = value.Offset;
			if(TouchCalendar.IsInitialized) {
				TouchCalendar.Handler.SetDate();
				this.OldEditValue = value;
			}
		}
	}
}
