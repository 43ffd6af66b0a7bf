/*
 * Hosts a calendar control in a date editor's popup and keeps the calendar and the editor in step.
 * The constructor builds the calendar through an overridable factory. It copies the repository
 * settings, the initial date and the selected ranges into it, then hooks calendar events that
 * either forward to the repository item's Raise methods or close or cancel the popup. Selection
 * flows back through SyncSelectionWithCalendar on every committed date, and also on every
 * selection change when a PopupCalendarControl has multiselect enabled. Before the popup is shown
 * or sized, ResetState reapplies appearance and date format and moves the calendar back to the
 * initial date.
 */
namespace DevExpress.XtraEditors.Popup {
	using DevExpress.Utils;
	using DevExpress.XtraEditors.Calendar;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Repository;
	using System;
	using System.Collections.Generic;
	using System.ComponentModel;
	using System.Drawing;
	using System.Windows.Forms;

	[ToolboxItem(false)]
	public class VistaPopupDateEditForm : PopupDateEditForm {
		public VistaPopupDateEditForm(DateEdit ownerEdit) : base(ownerEdit) { }
	}

	[ToolboxItem(false)]
	public class PopupCalendarControl : CalendarControl {
		/// <summary>
		/// Backing value for ShowOkButton; it starts at Default to match the property's
		/// DefaultValue attribute.
		/// </summary>
		DefaultBoolean showOkButton = DefaultBoolean.Default;
		DefaultBoolean showCancelButton = DefaultBoolean.Default;
		public PopupCalendarControl() : base() {
			// Clears ControlStyles.UserMouse, so mouse messages are no longer handled only by the
			// control's own processing.
			this.SetStyle(ControlStyles.UserMouse, false);
		}
		protected internal override bool IsPopupCalendar { get { return true; } }
		[DefaultValue(DefaultBoolean.Default)]
		public override DefaultBoolean ShowOkButton {
			get { return showOkButton; }
			set {
				// The equality guard keeps OnPropertiesChanged from running when the same value is
				// assigned again.
				if (ShowOkButton == value) return;
				showOkButton = value;
				OnPropertiesChanged();
			}
		}
		[DefaultValue(DefaultBoolean.Default)]
		public override DefaultBoolean ShowCancelButton {
			get { return showCancelButton; }
			set {
				if (ShowCancelButton == value) return;
				showCancelButton = value;
				OnPropertiesChanged();
			}
		}
		protected override TimeEdit CreateTimeEditor() {
			TimeEdit editor = base.CreateTimeEditor();
			// The popup variant flags every time editor it creates with SuppressFormDeactivation
			// before returning it.
			editor.SuppressFormDeactivation();
			return editor;
		}
		/// <summary>
		/// Only in multiselect mode, and only when the direct parent is a PopupDateEditForm, are
		/// the editor's ranges updated on each selection change; otherwise they are copied when a
		/// date is committed.
		/// </summary>
		protected internal override void OnSelectionChanged() {
			base.OnSelectionChanged();
			if(IsMultiselectEnabled()) {
				var dateEditForm = this.Parent as PopupDateEditForm;
				if(dateEditForm != null) {
					dateEditForm.SyncSelectionWithCalendar();
				}
			}
		}
	}
	[ToolboxItem(false)]
	public class PopupDateEditForm : PopupBaseForm {
		CalendarControl calendar;
		/// <summary>
		/// Order matters: the calendar must exist before AssignCalendarProperties reads it, and
		/// handlers are attached after the initial EditValue and ranges are set.
		/// </summary>
		public PopupDateEditForm(DateEdit ownerEdit) : base(ownerEdit) {
			this.calendar = CreateCalendar();
			AssignCalendarProperties();
			SubscribeCalendarEvents();
			Controls.Add(Calendar);
		}
		protected override void Dispose(bool disposing) {
			// Handlers are detached before the calendar is disposed, so the disposed calendar
			// keeps no references to this form.
			if(disposing && Calendar != null) {
				UnsubscribeCalendarEvents();
				Calendar.Dispose();
			}
			base.Dispose(disposing);
		}
		protected virtual void UnsubscribeCalendarEvents() {
			Calendar.DateTimeCommit -= new EventHandler(OnCalendar_EditDateModified);
			Calendar.CustomDrawDayNumberCell -= new CustomDrawDayNumberCellEventHandler(OnCalendar_CustomDrawDayNumberCell);
			Calendar.OkClick -= new EventHandler(OnCalendarOkClick);
			Calendar.CancelClick -= new EventHandler(OnCalendarCancelClick);
			Calendar.TodayClick -= new EventHandler(Calendar_TodayClick);
			Calendar.CustomWeekNumber -= new CustomWeekNumberEventHandler(Calendar_CustomWeekNumber);
			Calendar.CustomWeekDayAbbreviation -= new CustomWeekDayAbbreviationEventHandler(Calendar_CustomWeekDayAbbreviation);
			Calendar.DisableCalendarDate -= new DisableCalendarDateEventHandler(Calendar_DisableCalendarDate);
			Calendar.SpecialCalendarDate -= new SpecialCalendarDateEventHandler(Calendar_SpecialCalendarDate);
		}
		void OnCalendarCancelClick(object sender, EventArgs e) {
			if(OwnerEdit != null) {
				OwnerEdit.CancelPopup();
			}
		}
		/// <summary>
		/// An empty value with NullDateCalendarValue left at DateTime.MinValue yields the
		/// calendar's today date. A non-MinValue NullDateCalendarValue is returned as is. Otherwise
		/// the editor's DateTime is used.
		/// </summary>
		protected internal virtual DateTime CalcCalendarInitialDate() {
			if(IsEditValueEmpty) {
				if(!object.Equals(OwnerEdit.Properties.NullDateCalendarValue, DateTime.MinValue))
					return OwnerEdit.Properties.NullDateCalendarValue;
				return Calendar.GetTodayDate();
			}
			return OwnerEdit.DateTime;
		}
		/// <summary>
		/// Any one of four conditions counts as empty: null EditValue, a value equal to NullDate, a
		/// DateTime of MinValue, or a DateOnly of MinValue.
		/// </summary>
		protected bool IsEditValueEmpty { get { return OwnerEdit.EditValue == null || object.Equals(OwnerEdit.EditValue, OwnerEdit.Properties.NullDate) || object.Equals(OwnerEdit.DateTime, DateTime.MinValue) || object.Equals(OwnerEdit.DateOnly, DateOnly.MinValue); } }
		protected internal virtual void AssignCalendarAppearance() {
			RepositoryItemDateEdit properties = (RepositoryItemDateEdit)Properties;
			Calendar.AssignCalendarAppearance(properties);
		}
		protected internal virtual void AssignDateFormat() {
			RepositoryItemDateEdit properties = (RepositoryItemDateEdit)Properties;
			Calendar.AssignDateFormat(properties); 
		}
		/// <summary>
		/// While the calendar reports ShouldSuppressFormDeactivation, every click is allowed and
		/// the base rules are skipped.
		/// </summary>
		protected override bool AllowMouseClickCore(Control control, Point mousePosition) {
			if(Calendar != null && Calendar.ShouldSuppressFormDeactivation) {
				return true;
			}
			return base.AllowMouseClickCore(control, mousePosition);
		}
		protected internal virtual void AssignCalendarProperties() {
			RepositoryItemDateEdit properties = (RepositoryItemDateEdit)Properties;
			Calendar.AssignProperties(properties);
			Calendar.BorderStyle = BorderStyles.NoBorder;
			// Properties are assigned first, so the initial date is set after the repository
			// settings have been copied.
			Calendar.EditValue = CalcCalendarInitialDate();
			Calendar.RightToLeft = WindowsFormsSettings.GetRightToLeft(OwnerEdit);
			Calendar.SyncSelectionWithEditValue = OwnerEdit.SyncSelectionWithEditValue;
			Calendar.UpdateSelectionWhenNavigating = OwnerEdit.UpdateSelectionWhenNavigating;
			AssignSelectedRanges();
		}
		/// <summary>
		/// An empty value with a non-MinValue NullDateCalendarValue selects that single day;
		/// otherwise the editor's own ranges are copied. Both paths run inside the
		/// BeginUpdate/CancelUpdate pair.
		/// </summary>
		void AssignSelectedRanges() {
			Calendar.SelectedRanges.BeginUpdate();
			Calendar.SelectedRanges.Clear();
			if(IsEditValueEmpty && OwnerEdit.Properties.NullDateCalendarValue != DateTime.MinValue) {
				Calendar.SelectedRanges.Add(new DateRange(OwnerEdit.Properties.NullDateCalendarValue));
			} else {
				Calendar.SelectedRanges.AddRange(OwnerEdit.SelectedRanges);
			}
			Calendar.SelectedRanges.CancelUpdate();
		}
		protected virtual void SubscribeCalendarEvents() {
			Calendar.DateTimeCommit += new EventHandler(OnCalendar_EditDateModified);
			Calendar.CustomDrawDayNumberCell += new CustomDrawDayNumberCellEventHandler(OnCalendar_CustomDrawDayNumberCell);
			Calendar.DisableCalendarDate += new DisableCalendarDateEventHandler(Calendar_DisableCalendarDate);
			Calendar.CustomWeekNumber += new CustomWeekNumberEventHandler(Calendar_CustomWeekNumber);
			Calendar.CustomWeekDayAbbreviation += new CustomWeekDayAbbreviationEventHandler(Calendar_CustomWeekDayAbbreviation);
			Calendar.SpecialCalendarDate += new SpecialCalendarDateEventHandler(Calendar_SpecialCalendarDate);
			Calendar.OkClick += new EventHandler(OnCalendarOkClick);
			Calendar.CancelClick += new EventHandler(OnCalendarCancelClick);
			Calendar.TodayClick += new EventHandler(Calendar_TodayClick);

		}
		private void Calendar_CustomWeekDayAbbreviation(object sender, CustomWeekDayAbbreviationEventArgs e) {
			var dateEditProps = Properties as RepositoryItemDateEdit;
			if(dateEditProps != null) {
				dateEditProps.RaiseCustomWeekDayAbbreviation(e);
			}
		}
		void Calendar_TodayClick(object sender, EventArgs e) {
			((RepositoryItemDateEdit)Properties).RaiseTodayClick();
		}
		void Calendar_CustomWeekNumber(object sender, CustomWeekNumberEventArgs e) {
			((RepositoryItemDateEdit)Properties).RaiseCustomWeekNumber(e);
		}
		void Calendar_DisableCalendarDate(object sender, DisableCalendarDateEventArgs e) {
			((RepositoryItemDateEdit)Properties).RaiseDisableCalendarDate(e);
		}
		void Calendar_SpecialCalendarDate(object sender, SpecialCalendarDateEventArgs e) {
			((RepositoryItemDateEdit)Properties).RaiseSpecialCalendarDate(e);
		}
		/// <summary>
		/// For example, in Vista mode with time editing on, this returns false. With ShowOk set to
		/// False, it returns true. Otherwise it returns true unless calendar time editing is
		/// explicitly True.
		/// </summary>
		protected virtual bool AllowAutoCloseOnDateChanged {
			get {
				RepositoryItemDateEdit properties = OwnerEdit.Properties;
				if(properties.IsVistaDisplayMode())
					return !properties.GetVistaEditTime();
				if(properties.ShowOk == DefaultBoolean.False)
					return true;
				return properties.GetCalendarTimeEditing() != DefaultBoolean.True;
			}
		}
		protected internal void BeginClosePopup() {
			OwnerEdit?.BeginClosePopup();
		}
		protected internal void EndClosePopup() {
			OwnerEdit?.EndClosePopup();
		}
		protected virtual void OnCalendarOkClick(object sender, EventArgs e) {
			OwnerEdit?.ClosePopup();
		}
		protected virtual void OnCalendar_EditDateModified(object sender, EventArgs e) {
			SyncSelectionWithCalendar();
			// Selection is synced before this check, so the editor's ranges update even when the
			// popup stays open. The method returns early only when auto-close is off, the date was
			// not cleared and the calendar does not allow closing.
			if (!AllowAutoCloseOnDateChanged && !Calendar.IsDateCleared && !Calendar.CanClosePopup) return;
			if(Calendar.Handler.ShouldRaiseTodayClickEvent) {
				Calendar.Handler.RaiseTodayClick();
			}
			if(OwnerEdit != null) {
				// A cancelled QueryCloseUp keeps the popup open. A read-only editor cancels
				// instead of closing, so no value is taken from the popup.
				if(OwnerEdit.IsQueryCloseUpCancelled)
					return;
				if(OwnerEdit.Properties.ReadOnly)
					OwnerEdit.CancelPopup();
				else
					OwnerEdit.ClosePopup();
			}
		}
		/// <summary>
		/// The finally block makes sure EndUpdate runs even if AddRange throws, so the editor's
		/// collection is not left in update mode.
		/// </summary>
		protected internal void SyncSelectionWithCalendar() {
			if(OwnerEdit == null) return;
			OwnerEdit.SelectedRanges.BeginUpdate();
			try {
				OwnerEdit.SelectedRanges.Clear();
				OwnerEdit.SelectedRanges.AddRange(Calendar.SelectedRanges);
			} finally {
				OwnerEdit.SelectedRanges.EndUpdate();
			}
		}
		/// <summary>
		/// Called from the constructor, so an override runs before any derived constructor body.
		/// </summary>
		protected virtual CalendarControl CreateCalendar() {
			return new PopupCalendarControl();
		}
		protected virtual void OnCalendar_CustomDrawDayNumberCell(object sender, CustomDrawDayNumberCellEventArgs e) {
			OwnerEdit.Properties.RaiseCustomDrawDayNumberCell(e);
		}
		/// <summary>
		/// If the initial date is MinValue, today's date is used instead. Animation is turned off
		/// during the reset and restored in finally, even if ResetState throws.
		/// </summary>
		protected virtual void ResetState() {
			AssignCalendarAppearance();
			AssignDateFormat();
			DateTime todayDate = GetTodayDateTime();
			DateTime minDate = CalcCalendarInitialDate();
			if(minDate == DateTime.MinValue) minDate = todayDate;
			// Rebuilding from Ticks keeps the same moment but relabels its Kind to match the
			// editor's DateTime.
			if(OwnerEdit.EditValue != null) minDate = new DateTime(minDate.Ticks, OwnerEdit.DateTime.Kind);
			bool suspend = Calendar.AllowAnimatedContentChange;
			try {
				Calendar.AllowAnimatedContentChange = false;
				Calendar.ResetState(minDate, minDate);
			} finally {
				Calendar.AllowAnimatedContentChange = suspend;
			}
		}
		/// <summary>
		/// Uses the calendar's TodayDate when it is set; otherwise it uses midnight of the current
		/// local day. In both cases the Kind is taken from NullDateCalendarValue.
		/// </summary>
		protected virtual DateTime GetTodayDateTime() {
			if(Calendar.TodayDate != DateTime.MinValue) return new DateTime(Calendar.TodayDate.Ticks, OwnerEdit.Properties.NullDateCalendarValue.Kind);
			return new DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0, OwnerEdit.Properties.NullDateCalendarValue.Kind);
		}
		public override void ShowPopupForm() {
			ResetState();
			base.ShowPopupForm();
		}
		public override void ProcessKeyDown(KeyEventArgs e) {
			// Tab with AllowPopupTabOut is marked handled, but the same key is still passed to the
			// calendar and to the base form.
			if(e.KeyCode == Keys.Tab && OwnerEdit.AllowPopupTabOut) {
				Calendar.ProcessTabPopupKey();
				e.Handled = true;
			}
			Calendar.ProcessKeyDown(e);
			base.ProcessKeyDown(e);
		}
		protected override System.Windows.Forms.Control EmbeddedControl {
			get { return Calendar; }
		}
		/// <summary>
		/// Sizing also resets state, so the best size is measured for the calendar positioned at
		/// the initial date.
		/// </summary>
		protected override Size CalcFormSizeCore() {
			ResetState();
			return CalcFormSize(Calendar.CalcBestSize());
		}
		[DXCategory("Appearance")]
		public override object ResultValue {
			get {
				// A cleared date reports the repository's NullDate instead of the calendar's
				// EditValue.
				if(Calendar.IsDateCleared) return ((RepositoryItemDateEdit)Properties).NullDate;
				return this.Calendar.EditValue;
			}
		}
		[Browsable(false)]
		public CalendarControl Calendar { get { return calendar; } }
		[Browsable(false)]
		public DateEdit OwnerEdit { get { return base.OwnerEdit as DateEdit; } }
	}
}
