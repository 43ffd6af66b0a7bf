/*
 * Implements the touch-style date picker popup of a DateEdit. TouchPopupDateEditForm turns the
 * editor value into the calendar's selected date, mapping null values to a configured calendar
 * date or to today. It also forwards disabled-date queries to the editor's repository item.
 * DateEditTouchCalendar adapts the editor's min/max range, edit mask, time display and minute and
 * second steps to the calendar interfaces, with fallbacks when no editor is attached.
 * DateEditTouchCalendarHandler uses those values to bound the day, month and year ranges and to
 * move the selection onto an enabled date. It builds item providers from the mask and adds time
 * providers from a "t" mask when time is shown but the mask has no time parts.
 */
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.Internal;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Popups;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;

namespace DevExpress.XtraEditors.Popup {
	[ToolboxItem(false)]
	public class TouchPopupDateEditForm : TouchPopupForm {
		public TouchPopupDateEditForm(PopupBaseEdit ownerEdit) : base(ownerEdit) { }
		/// <summary>
		/// Direct cast; throws InvalidCastException when the owner editor is not a DateEdit.
		/// </summary>
		public DevExpress.XtraEditors.DateEdit DateEdit { get { return (DevExpress.XtraEditors.DateEdit)OwnerEdit; } }
		protected override void CreateTouchCalendar() {
			TouchCalendar = new DateEditTouchCalendar(this);
		}
		public override void SetDate(object val) {
			// Values that are null, or equal to the editor's NullDate, select GetNullDate()
			// instead of being converted.
			DateTime dateTime = (IsNull(val)) ? GetNullDate() : this.DateEdit.Properties.ConvertToDateTime(val);
			// Before the touch calendar exists there is nothing to update, so the value is
			// dropped.
			if(TouchCalendar != null)
				TouchCalendar.Handler.SelectedDate = dateTime;
		}
		protected override bool IsNull(object value) {
			return base.IsNull(value) || Object.Equals(value, this.DateEdit.Properties.NullDate);
		}
		/// <summary>
		/// DateTime.MinValue in NullDateCalendarValue means no value was set, so today is used; any
		/// other value is shown as is.
		/// </summary>
		protected virtual DateTime GetNullDate() {
			return (!Object.Equals(this.DateEdit.Properties.NullDateCalendarValue, DateTime.MinValue)) ?
				this.DateEdit.Properties.NullDateCalendarValue : DateTime.Today;
		}
		protected override PopupBaseFormViewInfo CreateViewInfo() {
			return new TouchPopupDateEditFormViewInfo(this);
		}
		/// <summary>
		/// Only a RepositoryItemDateEdit raises the event; with other properties the args come back
		/// unchanged and their initial IsDisabled decides.
		/// </summary>
		protected internal virtual bool RaiseDisableCalendarDate(DisableCalendarDateEventArgs e) {
			if(this.Properties is XtraEditors.Repository.RepositoryItemDateEdit)
				((XtraEditors.Repository.RepositoryItemDateEdit)this.Properties).RaiseDisableCalendarDate(e);
			return e.IsDisabled;
		}
	}
	public class TouchPopupDateEditFormViewInfo : CustomBlobPopupFormViewInfo {
		public TouchPopupDateEditFormViewInfo(PopupBaseForm form): base(form) { }
		protected override int SizeBarIndent { get { return 21; } }
		protected override int SizeBarSideIndent { get { return 12; } }
		/// <summary>
		/// Buttons are shifted by 8 only when the form can be resized; otherwise they get no
		/// indent.
		/// </summary>
		protected override int GetButtonXIndent() {
			if(!Form.AllowSizing) return 0;
			return 8;
		}
	}
	public class DateEditTouchCalendar : TouchCalendar, IDateTouchCalendarControl, ITouchCalendarControl, IPickItemsContainer {
		protected TouchPopupDateEditForm Form { get; set; }
		public DateEditTouchCalendar(TouchPopupDateEditForm form) {
			Form = form;
		}
		protected internal DateEdit DateEdit {
			get {
				if(Form == null) return null;
				return Form.DateEdit;
			}
		}
		protected override BaseControl OwnerEdit {
			get { return this.DateEdit; }
		}
		protected override TouchCalendarHandler CreateHandler() {
			return new DateEditTouchCalendarHandler(this);
		}
		/// <summary>
		/// Time pickers are shown when VistaEditTime is explicitly True or the properties report
		/// Vista display mode; without an editor, never.
		/// </summary>
		bool IDateTouchCalendarControl.ShowTime() {
			if(this.DateEdit == null) return false;
			return this.DateEdit.Properties.VistaEditTime == DefaultBoolean.True ||
				this.DateEdit.Properties.IsVistaDisplayMode();
		}
		/// <summary>
		/// Without an editor the range is unbounded: DateTime.MinValue here and DateTime.MaxValue
		/// for the upper end.
		/// </summary>
		DateTime IDateTouchCalendarControl.GetMinValue() {
			if(this.DateEdit == null) return DateTime.MinValue;
			return this.DateEdit.Properties.MinValue;
		}
		DateTime IDateTouchCalendarControl.GetMaxValue() {
			if(this.DateEdit == null) return DateTime.MaxValue;
			return this.DateEdit.Properties.MaxValue;
		}
		/// <summary>
		/// Steps default to 1 when no editor is attached.
		/// </summary>
		int IDateTouchCalendarControl.GetSecondIncrement() {
			if(this.DateEdit == null) return 1;
			return this.DateEdit.Properties.TouchUISecondIncrement;
		}
		int IDateTouchCalendarControl.GetMinuteIncrement() {
			if(this.DateEdit == null) return 1;
			return this.DateEdit.Properties.TouchUIMinuteIncrement;
		}
		/// <summary>
		/// Reapplies the handler's date after every resize.
		/// </summary>
		protected override void OnSizeChanged(EventArgs e) {
			base.OnSizeChanged(e);
			Handler.SetDate();
		}
		public override bool RaiseDisableCalendarDate(DateTime date) {
			if(Form == null) return false;
			// Month-view args start with IsDisabled false, so a date counts as enabled unless an
			// event handler sets it.
			return Form.RaiseDisableCalendarDate(new DisableCalendarDateEventArgs(date, false, DateEditCalendarViewType.MonthInfo));
		}
		string IDateTouchCalendarControl.GetTouchCalendarMask() {
			// An empty string makes UpdateMaskManager keep the existing mask manager.
			if(this.DateEdit == null) return String.Empty;
			return this.DateEdit.Properties.EditMask;
		}
		Size ITouchCalendarControl.Size {
			get { return base.Size; }
			set { base.Size = value; }
		}
		void ITouchCalendarControl.Invalidate() {
			base.Invalidate();
		}
	}
	public class DateEditTouchCalendarHandler : TouchCalendarHandler {
		/// <summary>
		/// Created on first use by TimeFormats and reused afterwards.
		/// </summary>
		DateTimeMaskManager timeMaskManager;
		/// <summary>
		/// Index in Providers of the first time provider, or -1 before one is added; reset by
		/// InitializeItemsControl and AddCustomProviders.
		/// </summary>
		int firstTimeProviderIndex = -1;
		public DateEditTouchCalendarHandler(IDateTouchCalendarControl calendar) : base(calendar) { IsTimeProviderAdded = false; }
		public IDateTouchCalendarControl Calendar { get { return base.Calendar as IDateTouchCalendarControl; } }
		/// <summary>
		/// True when either bound is set. A max equal to DateTime.MinValue counts as unset, as it
		/// does in CheckSelectedDate and GetLastItemIndex.
		/// </summary>
		protected override bool ShouldUpdatePanels { get { return this.Calendar.GetMinValue() != DateTime.MinValue || this.Calendar.GetMaxValue() != DateTime.MinValue; } }
		/// <summary>
		/// Walks forward day by day from SelectedDate up to the max, then backward down to the min,
		/// stopping at the first day for which SelectEnabledDate returns true. The AddDays bounds
		/// stop the walk one day short of the DateTime limits, where AddDays would throw. Example:
		/// selected 10th, max 11th, 10th and 11th disabled: the forward pass tries 10 and 11, and
		/// the backward pass tries 10 and then 9.
		/// </summary>
		protected override void CheckSelectedDate() {
			DateTime minValueLocal = this.Calendar.GetMinValue();
			DateTime maxValueLocal = this.Calendar.GetMaxValue();
			if(maxValueLocal == DateTime.MinValue) maxValueLocal = DateTime.MaxValue;
			for(DateTime currDate = SelectedDate; currDate <= maxValueLocal && currDate < DateTime.MaxValue.AddDays(-1); currDate = currDate.AddDays(1)) {
				if(SelectEnabledDate(currDate)) return;
			}
			for(DateTime currDate = SelectedDate; currDate >= minValueLocal && currDate >= DateTime.MinValue.AddDays(1); currDate = currDate.AddDays(-1)) {
				if(SelectEnabledDate(currDate)) return;
			}
		}
		/// <summary>
		/// The min day applies only when the min date falls after the 1st of the selected month,
		/// and the min month only when it falls after 1 January of the selected year; years start
		/// at the min year when it is above 1. Other providers get -1. Example: min 15 Mar 2024
		/// with Mar 2024 selected gives 15; with Apr 2024 selected it gives 1.
		/// </summary>
		protected override int GetStartItemIndex(BaseCalendarItemsProvider provider) {
			DateTime minDate = this.Calendar.GetMinValue();
			if(provider is DaysItemsProvider) return (minDate > new DateTime(SelectedDate.Year, SelectedDate.Month, 1)) ? minDate.Day : 1;
			if(provider is MonthItemsProvider) return (minDate > new DateTime(SelectedDate.Year, 1, 1)) ? minDate.Month : 1;
			if(provider is YearItemsProvider) return (minDate.Year > 1) ? minDate.Year : 1;
			return -1;
		}
		protected override int GetLastItemIndex(BaseCalendarItemsProvider provider) {
			DateTime maxDate = this.Calendar.GetMaxValue();
			// An unset max (DateTime.MinValue) becomes DateTime.MaxValue, so days end at the month
			// length, months at 12 and years at 9999. Example: max 20 Feb 2024 with Feb 2024
			// selected gives 20; with no max it gives 29.
			if(maxDate == DateTime.MinValue) maxDate = DateTime.MaxValue;
			if(provider is DaysItemsProvider) {
				int daysInMonth = DateTime.DaysInMonth(SelectedDate.Year, SelectedDate.Month);
				return (maxDate < new DateTime(SelectedDate.Year, SelectedDate.Month, DateTime.DaysInMonth(SelectedDate.Year, SelectedDate.Month))) ? maxDate.Day : daysInMonth;
			}
			if(provider is MonthItemsProvider) return (maxDate < new DateTime(SelectedDate.Year, 12, 1)) ? maxDate.Month : 12;
			if(provider is YearItemsProvider) return (maxDate.Year < 9999) ? maxDate.Year : 9999;
			return -1;
		}
		protected internal override int GetSecondIncrement() {
			return this.Calendar.GetSecondIncrement();
		}
		protected internal override int GetMinuteIncrement() {
			return this.Calendar.GetMinuteIncrement();
		}
		protected internal override  void CheckContainer() {
			// The date change is raised only once the pick container reports it is ready.
			if(PickContainer.IsReady) OnDateChanged();
		}
		public override bool ShowTime() {
			return this.Calendar.ShowTime();
		}
		public override void UpdateMaskManager() {
			string mask = this.Calendar.GetTouchCalendarMask();
			// An empty mask leaves the current MaskManager in place; otherwise a new one is built
			// for the preferred culture.
			if(String.Equals(mask, String.Empty)) return;
			MaskManager = new DateTimeMaskManager(mask, true, CalendarControlBase.GetPreferredCulture(), false, null, null);
		}
		/// <summary>
		/// Set once any time provider exists, so AddCustomProviders does not add time pickers again
		/// when the edit mask already had time parts.
		/// </summary>
		protected bool IsTimeProviderAdded { get; set; }
		/// <summary>
		/// Time elements are skipped while time is hidden. The index of the first time provider is
		/// recorded; in right-to-left layout a later AM/PM provider is inserted at that index,
		/// ahead of the other time pickers, instead of being appended. TotalProviders counts only
		/// providers that were actually created.
		/// </summary>
		public override void AddNewProvider(DateTimeMaskFormatElementEditable editableFormat) {
			if(!ShowTime() && IsTimeProvider(editableFormat)) return;
			IItemsProvider provider = CreateNewProvider(editableFormat);
			if(provider != null) {
				if(ShouldInsertProvider(provider)) Providers.Insert(firstTimeProviderIndex, provider);
				else Providers.Add(provider);
				if(IsTimeProvider(editableFormat)) {
					if(firstTimeProviderIndex == -1) firstTimeProviderIndex = Providers.Count - 1;
					IsTimeProviderAdded = true;
				}
				TotalProviders++;
			}
		}
		protected virtual bool ShouldInsertProvider(IItemsProvider provider) {
			return provider is MeridiemItemsProvider && firstTimeProviderIndex != -1 && Calendar.IsRightToLeft;
		}
		protected override void InitializeItemsControl() {
			// Clears provider bookkeeping before the base rebuilds the providers, so indexes from
			// an earlier build are not reused.
			firstTimeProviderIndex = -1;
			IsTimeProviderAdded = false;
			base.InitializeItemsControl();
		}
		protected override void AddCustomProviders() {
			// Runs only when time is shown and the edit mask produced no time provider; it then
			// adds a provider for each editable time element of a "t" mask.
			if(ShowTime() && !IsTimeProviderAdded) {
				firstTimeProviderIndex = -1;
				foreach(DateTimeMaskFormatElement tf in TimeFormats) {
					DateTimeMaskFormatElementEditable editableFormat = tf as DateTimeMaskFormatElementEditable;
					if(editableFormat != null && IsTimeProvider(editableFormat)) AddNewProvider(editableFormat);
				}
			}
		}
		/// <summary>
		/// Format elements of a "t" mask in the preferred culture; the mask manager behind it is
		/// built once and cached.
		/// </summary>
		IEnumerable<DateTimeMaskFormatElement> TimeFormats {
			get {
				if(timeMaskManager == null)
					timeMaskManager = new DateTimeMaskManager("t", true, CalendarControlBase.GetPreferredCulture(), false, null, null);
				return DateTimeMaskManagerHelper.GetFormatInfo(timeMaskManager);
			}
		}
		/// <summary>
		/// Hour (12- or 24-hour), minute, second and AM/PM elements count as time; all other
		/// elements do not.
		/// </summary>
		protected virtual bool IsTimeProvider(DateTimeMaskFormatElementEditable editableFormat) {
			if(editableFormat is DateTimeMaskFormatElement_AmPm) return true;
			if(editableFormat is DateTimeMaskFormatElement_h12) return true;
			if(editableFormat is DateTimeMaskFormatElement_H24) return true;
			if(editableFormat is DateTimeMaskFormatElement_Min) return true;
			if(editableFormat is DateTimeMaskFormatElement_s) return true;
			return false;
		}
	}
}
