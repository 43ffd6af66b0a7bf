/*
 * Classic-style calendar layout that opens a month list after a short delay.
 * CheckShowPopupMonthList records the pressed hit object and starts a 300 ms timer. When the timer
 * fires and the same object is still pressed, a month popup editor opens over that header. When
 * the popup closes, the chosen month, shifted back by the calendar's position, becomes the
 * selected date. The class also supplies classic headers, calendar objects, paint styles and
 * arrow-skinned navigation buttons, and turns off async animation.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Popup;
namespace DevExpress.XtraEditors.Controls {
	public class ClassicNewCalendarViewInfo : CalendarViewInfo {
		/// <summary>
		/// Created lazily by PopupTimer; IsPopupTimerActivated relies on it staying null until
		/// first use.
		/// </summary>
		Timer popupTimer = null;
		/// <summary>
		/// The hit object pressed when the delay started; the tick compares against it, and it also
		/// supplies the popup bounds and the calendar index.
		/// </summary>
		object monthListObject = null;
		public ClassicNewCalendarViewInfo(CalendarControlBase owner)
			: base(owner) {
		}
		protected Timer PopupTimer {
			get {
				if(popupTimer == null) {
					popupTimer = new Timer();
					popupTimer.Interval = 300;
					popupTimer.Tick += new System.EventHandler(OnPopupTimerTick);
				}
				return popupTimer;
			}
		}
		protected bool IsPopupTimerActivated {
			get {
				return popupTimer != null && popupTimer.Enabled;
			}
		}
		void OnPopupTimerTick(object sender, System.EventArgs e) {
			PopupTimer.Stop();
			// If the press moved to another object or was reset during the delay, no popup opens.
			if(PressedInfo.HitObject != monthListObject) return;
			ShowPopupMonthList();
		}
		protected internal virtual void CheckShowPopupMonthList() {
			// While a delay is pending, further calls neither restart the timer nor replace the
			// recorded object.
			if(IsPopupTimerActivated) return;
			monthListObject = PressedInfo.HitObject;
			PopupTimer.Start();
		}
		protected virtual void ShowPopupMonthList() {
			PopupEditActivator pea = new PopupEditActivator();
			pea.UseEditValue = true;
			// The popup opens with the calendar's current date as its value.
			pea.EditValue = DateTime;
			pea.Owner = this.Calendar;
			Rectangle bounds = GetMonthListOwnerBounds();
			pea.OwnerFakeBounds = bounds;
			RepositoryItemMonthPopupEdit piItem = CreatePopupItem();
			piItem.Tag = pea;
			piItem.Closed += new DevExpress.XtraEditors.Controls.ClosedEventHandler(OnPopupMonthListClosed);
			// The popup is as wide as the header it covers.
			piItem.PopupFormSize = new Size(bounds.Width, 0);
			piItem.MinValue = Calendar.MinValue;
			piItem.MaxValue = Calendar.MaxValue;
			pea.PopupItem = piItem;
			pea.ShowPopup(bounds);
		}
		protected Rectangle GetMonthListOwnerBounds() {
			// Uses the pressed header's bounds when the recorded object is a header, otherwise the
			// whole calendar's bounds.
			CalendarHeaderViewInfoBase hi = monthListObject as CalendarHeaderViewInfoBase;
			if(hi != null) return hi.Bounds;
			return Bounds;
		}
		void OnPopupMonthListClosed(object sender, ClosedEventArgs e) {
			MonthPopupEdit pe = (MonthPopupEdit)sender;
			// Each popup gets a new item with one subscription, so the handler is detached on
			// every close.
			pe.Properties.Closed -= new DevExpress.XtraEditors.Controls.ClosedEventHandler(OnPopupMonthListClosed);
			((PopupEditActivator)pe.Properties.Tag).ClosePopup();
			// Clears the pressed state so the header no longer counts as pressed after the popup.
			PressedInfo = new CalendarHitInfo(Point.Empty);
			if(pe.EditValue != null) {
				System.DateTime newEditDate = (System.DateTime)pe.EditValue;
				// DateTime.MinValue is treated as no choice, and the selection stays as it was.
				if(newEditDate == System.DateTime.MinValue) return;
				CalendarObjectHeaderViewInfo calendarHeaderInfo = monthListObject as CalendarObjectHeaderViewInfo;
				int index = 0;
				if(calendarHeaderInfo != null)
					index = Calendars.IndexOf(calendarHeaderInfo.CalendarObjectInfo);
				// The month picked in a later calendar's header is moved back by that calendar's
				// index: picking May from the header at index 2 selects March.
				newEditDate = newEditDate.AddMonths(-index);
				UpdateSelectionOnMonthListEditChanged(newEditDate);
			}
		}
		protected virtual void UpdateSelectionOnMonthListEditChanged(System.DateTime newDate) {
			Calendar.Handler.SelectedDate = newDate;
		}
		RepositoryItemMonthPopupEdit CreatePopupItem() {
			RepositoryItemMonthPopupEdit ri = new RepositoryItemMonthPopupEdit();
			// Centers item text in the normal, selected and highlighted appearances.
			ri.AppearanceItemHighlight.TextOptions.HAlignment = ri.AppearanceItemSelected.TextOptions.HAlignment = ri.AppearanceItem.TextOptions.HAlignment = HorzAlignment.Center;
			return ri;
		}
		protected override CalendarHeaderViewInfoBase CreateHeaderInfo() {
			return new ClassicNewCalendarHeaderViewInfo(this);
		}
		protected override CalendarObjectViewInfo CreateCalendar(int index) {
			// Each calendar shows its own header only when ShowCalendarHeader allows it for that
			// index.
			return new ClassicNewCalendarObjectViewInfo(Calendar) { ShowHeader = ShowCalendarHeader(index), View = Calendar.View };
		}
		protected override CalendarPaintStyle CreatePaintStyle() {
			if(LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin) return new ClassicNewPaintStyleSkin(this);
			return new ClassicNewPaintStyle(this);
		}
		protected override bool AllowAsyncAnimation { get { return false; } }
		protected internal override CalendarNavigationButtonViewInfo CreateNavigationButton(CalendarAreaViewInfoBase viewInfo, CalendarNavigationButtonPredefines kind) {
			ClassicNewCalendarNavigationButtonViewInfo res = new ClassicNewCalendarNavigationButtonViewInfo(viewInfo) { Kind = kind };
			// The button gets its skin elements as soon as it is created, before it is returned.
			UpdateSkinNavigationButton(res);
			return res;
		}
		protected internal override void UpdateSkinNavigationButton(CalendarNavigationButtonViewInfo vi) {
			// The base settings are applied first and then overwritten below.
			base.UpdateSkinNavigationButton(vi);
			if(vi.Kind == CalendarNavigationButtonPredefines.Left || vi.Kind == CalendarNavigationButtonPredefines.Right) {
				// Left and Right buttons use the header's left- and right-arrow elements with no
				// background; all other kinds get no skin elements at all.
				vi.SkinElement = vi.Kind == CalendarNavigationButtonPredefines.Right ? ((ClassicNewCalendarHeaderViewInfo)Header).GetRightArrowElement() : ((ClassicNewCalendarHeaderViewInfo)Header).GetLeftArrowElement();
				vi.BackgroundElement = null;
				return;
			}
			vi.SkinElement = null;
			vi.BackgroundElement = null;
		}
	}
}
