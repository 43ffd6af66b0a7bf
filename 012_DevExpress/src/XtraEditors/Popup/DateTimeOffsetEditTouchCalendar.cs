/*
 * Provides a touch date-time picker for a DateTimeOffsetEdit with extra scrolling panels for the
 * UTC offset hour and minutes. The calendar reaches the edit through its popup form and hands its
 * work to a handler. The handler builds item providers from the editable elements of the edit
 * mask, converts the offset to panel indexes and back, and refreshes the non-date panels.
 */
using System;
using DevExpress.XtraEditors.Popups;
using DevExpress.Data.Mask;
using System.ComponentModel;
using System.Globalization;
using DevExpress.Data.Mask.Internal;
using System.Collections.Generic;
namespace DevExpress.XtraEditors.Popup {
	[ToolboxItem(false)]
	public class DateTimeOffsetEditTouchCalendar : TouchCalendar {
		protected TouchPopupDateTimeOffsetEditForm Form { get; set; }
		public DateTimeOffsetEditTouchCalendar(TouchPopupDateTimeOffsetEditForm form) {
			Form = form;
		}
		protected internal DateTimeOffsetEdit DateTimeOffsetEdit {
			get {
				if(Form == null) return null;
				return Form.DateTimeOffsetEdit;
			}
		}
		protected override BaseControl OwnerEdit {
			get { return DateTimeOffsetEdit; }
		}
		protected override TouchCalendarHandler CreateHandler() {
			return new DateTimeOffsetEditTouchCalendarHandler(this);
		}
		/// <summary>
		/// After a resize, the selected date is reapplied first and then the offset panels are
		/// refreshed.
		/// </summary>
		protected override void OnSizeChanged(EventArgs e) {
			base.OnSizeChanged(e);
			Handler.SetDate();
			((DateTimeOffsetEditTouchCalendarHandler)Handler).ForceUpdatePanels();
		}
		protected internal TimeSpan GetOffsetFromContainer() {
			return ((DateTimeOffsetEditTouchCalendarHandler)Handler).GetOffsetFromContainer();
		}
	}
	public class DateTimeOffsetEditTouchCalendarHandler : TouchCalendarHandler {
		/// <summary>
		/// Last date and offset read from the panels, which OnDateChanged compares against to skip
		/// repeat updates.
		/// </summary>
		DateTime lastSelectedDate;
		TimeSpan lastSelectedOffset;
		public DateTimeOffsetEditTouchCalendarHandler(TouchCalendar calendar)
			: base(calendar) {
		}
		public TimeSpan Offset { get; set; }
		public DateTimeOffsetEditTouchCalendar Calendar { get { return base.Calendar as DateTimeOffsetEditTouchCalendar; } }
		public override bool ShowTime() {
			return true;
		}
		protected internal override void CheckContainer() {
			if(PickContainer.IsReady) {
				OnDateChanged();
			}
		}
		public override void AddNewProvider(DateTimeMaskFormatElementEditable editableFormat) {
			var provider = CreateNewProvider(editableFormat);
			if(provider != null) {
				Providers.Add(provider);
				TotalProviders++;
			}
		}
		/// <summary>
		/// Offset-hour elements get a 30-item signed hour provider and offset-minute elements a
		/// 60-item minute provider; other elements use the base providers.
		/// </summary>
		public override IItemsProvider CreateNewProvider(DateTimeMaskFormatElementEditable editableFormat) {
			if(editableFormat is DateTimeMaskFormatElement_OffsetSignedHour) {
				return new SignedHourItemsProvider(30);
			}
			else if(editableFormat is DateTimeMaskFormatElement_OffsetMin) {
				return new MinsOffsetItemsProvider(60);
			}
			return base.CreateNewProvider(editableFormat);
		}
		/// <summary>
		/// Non-negative offsets count up from index 15 and negative ones from 14, so +5:30 gives 20
		/// and -5:30 gives 9 (Hours is -5). An offset of -0:30 lands on 14, while zero lands on 15.
		/// The minute panel gets the unsigned minutes, which is 30 for both.
		/// </summary>
		protected override int GetValueForPanel(IItemsProvider iItemsProvider) {
			if(iItemsProvider is SignedHourItemsProvider) {
				if(Offset >= TimeSpan.Zero)
					return Offset.Hours + 15;
				return 14+Offset.Hours;
			}
			else if(iItemsProvider is MinsOffsetItemsProvider) {
				return Math.Abs(Offset.Minutes);
			}
			return base.GetValueForPanel(iItemsProvider);
		}
		public override void UpdateMaskManager() {
			if(Calendar.DateTimeOffsetEdit == null) return;
			MaskManager = new DateTimeOffsetMaskManager(Calendar.DateTimeOffsetEdit.Properties.EditMask, true, CultureInfo.CurrentCulture,false);
		}
		protected DateTimeOffsetMaskManager MaskManager { get; set; }
		protected internal IEnumerable<DateTimeMaskFormatElement> Formats {
			get {
				if(MaskManager == null)
					return null;
				return DateTimeMaskManagerHelper.GetFormatInfo(MaskManager.Nested);
			}
		}
		/// <summary>
		/// Rebuilds the providers from scratch in mask order, then appends the custom ones. Without
		/// a mask manager it returns early with no providers at all.
		/// </summary>
		protected override void InitializeItemsControl() {
			Providers.Clear();
			TotalProviders = 0;
			var formats = Formats;
			if(formats == null) return;
			foreach(var format in formats) {
				if(format.Editable) {
					var editableFormat = format as DateTimeMaskFormatElementEditable;
					if(editableFormat != null)
						AddNewProvider(editableFormat);
				}
			}
			AddCustomProviders();
		}
		/// <summary>
		/// Returns early when the panel date and offset both equal the cached pair. Otherwise it
		/// caches and applies them, checks the date once the container is ready, and refreshes the
		/// panels.
		/// </summary>
		public override void OnDateChanged() {
			var dc = GetDateTimeFromContainer();
			var ofs = GetOffsetFromContainer();
			if(lastSelectedDate.Equals(dc) && lastSelectedOffset.Equals(ofs))
				return;
			lastSelectedDate = dc;
			lastSelectedOffset = ofs;
			SelectedDate = dc;
			Offset = ofs;
			if(PickContainer.IsReady)
				CheckSelectedDate();
			if(ShouldUpdatePanels) {
				UpdatePanels();
			}
		}
		/// <summary>
		/// Inverse of GetValueForPanel: index 9 with 30 minutes gives -(14-9)h - 30min = -5:30, and
		/// index 20 gives +5:30. A -1 hour value yields a zero offset. At indexes 0 and 29 (-14h
		/// and +14h), the minute panel is cut to one item and reset to 0; elsewhere it is kept at
		/// 60 items. The panel is marked not ready while its item count changes.
		/// </summary>
		protected internal TimeSpan GetOffsetFromContainer() {
			var hpv = GetValueFromContainer(typeof(SignedHourItemsProvider));
			if(hpv == -1)
				return TimeSpan.Zero;
			var mp= GetPanelFromType(typeof(MinsOffsetItemsProvider));
			var mpv = 0;
			if(mp != null) {
				mpv = GetValueFromContainer(typeof(MinsOffsetItemsProvider));
				var ir = (hpv != 0) && (hpv != 29);
				var itemstocreate = ir ? 60 : 1;
				if(!ir) {
					if(mpv != 0) {
						mp.SelectItem(0);
						mpv = 0;
					}
				}
				if(mp.ItemsProvider.ItemsCount != itemstocreate) {
					mp.IsReady = false;
					((MinsOffsetItemsProvider)mp.ItemsProvider).SetItemsCount(itemstocreate);
				}
			}
			var posprepend = hpv >= 15;
			if (!posprepend)
				return new TimeSpan((-(14 - hpv) * TimeSpan.TicksPerHour) - (mpv * TimeSpan.TicksPerMinute));
			else
				return new TimeSpan(((hpv - 15) * TimeSpan.TicksPerHour) + (mpv * TimeSpan.TicksPerMinute));
		}
		protected override bool ShouldUpdatePanels {
			get {
				return true;
			}
		}
		/// <summary>
		/// UpdatePanels refreshes only providers that are not date providers.
		/// </summary>
		protected override bool ShouldUpdatePanel(IItemsProvider provider) {
			return !provider.IsDateProvider;
		}
		protected internal void ForceUpdatePanels() {
			if(ShouldUpdatePanels)
				UpdatePanels();
		}
	}
}
