/*
 * Drives a touch-style spin picker for a time-span editor, with one scrolling panel per day, hour,
 * minute, second or millisecond element of the edit mask. CreateNewProvider builds a provider per
 * mask element. Its item range comes from GetStartItemIndex and GetLastItemIndex, which compare
 * the current TimeSpan with MinValue and MaxValue. When the user scrolls, OnDateChanged reads
 * every panel's selected index back into a TimeSpan, clamps it, and refreshes all panels, because
 * each panel's range depends on the values in the larger units. The largest unit in the mask (the
 * senior part) shows totals, such as total hours, and every other part shows only its component.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Data.Mask;
using DevExpress.Data.Mask.Internal;
using DevExpress.Utils;
using DevExpress.Data.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Registrator;
using System.ComponentModel.Design;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Popups;
using DevExpress.Utils.Controls;
namespace DevExpress.XtraEditors.Popup {
	/// <summary>
	/// Handles the time-span picker, holding the value built from the panels and computing each
	/// panel's index range.
	/// </summary>
	public class TimeSpanEditTouchCalendarHandler : TimeEditTouchCalendarHandler {
		/// <summary>
		/// Backing field for TimeSpan; the setter keeps it within MinValue..MaxValue.
		/// </summary>
		TimeSpan selectedTimeSpan;
		public TimeSpanEditTouchCalendarHandler(TouchCalendar calendar)
			: base(calendar) {
		}
		/// <summary>
		/// The current picker value; panel ranges and the limit and mid flags below are derived
		/// from it.
		/// </summary>
		public TimeSpan TimeSpan {
			get { return selectedTimeSpan; }
			set {
				// Clamps out-of-range input, so a value scrolled past a bound snaps to MaxValue or
				// MinValue instead of being rejected.
				if(value > MaxValue) {
					selectedTimeSpan = MaxValue;
				}
				else if(value < MinValue) {
					selectedTimeSpan = MinValue;
				}
				else
					selectedTimeSpan = value;
			}
		}
		/// <summary>
		/// Null if the base calendar is not a DefaultTimeSpanDropDownControl, and Properties then
		/// throws on access.
		/// </summary>
		public DefaultTimeSpanDropDownControl Calendar { get { return base.Calendar as DefaultTimeSpanDropDownControl; } }
		protected RepositoryItemTimeSpanEdit Properties {
			get { return Calendar.Properties; }
		}
		/// <summary>
		/// Rebuilds the mask manager from the time editor's edit mask; nothing happens while no
		/// editor is attached.
		/// </summary>
		public override void UpdateMaskManager() {
			if(Calendar.TimeEdit == null) return;
			string editMask = Calendar.TimeEdit.Properties.EditMask;
			// A lone "f" would be read as a standard .NET format string, and the "%" prefix makes
			// it the custom fraction specifier.
			if(editMask == "f") editMask = "%f";
			MaskManager = new DateTimeMaskManager(editMask, true, CultureInfo.CurrentCulture, false, default(bool?), default(DateTime?));
		}
		/// <summary>
		/// The container's Owner links it back to this calendar control.
		/// </summary>
		protected override CalendarPickItemsContainer CreatePickContainer() {
			return new TimeSpanCalendarPickItemsContainer() { Owner = Calendar };
		}
		/// <summary>
		/// Always refresh panels, because changing one unit can change the valid range of the
		/// others.
		/// </summary>
		protected override bool ShouldUpdatePanels => true;
		protected virtual IItemsProvider CreateDaysProvider() {
			return SetupProvider(new TimeSpanDaysItemsProvider(), TimeSpanMaskPart.Days, IsSeniorDay, MinValue.Days, MaxValue.Days);
		}
		protected virtual IItemsProvider CreateHoursProvider() {
			return SetupProvider(new TimeSpanHoursItemsProvider(), TimeSpanMaskPart.Hours, IsSeniorHour, 0, (int)OneDay.TotalHours);
		}
		protected virtual IItemsProvider CreateMinutesProvider() {
			return SetupProvider(new TimeSpanMinutesItemsProvider(), TimeSpanMaskPart.Minutes, IsSeniorMinute, 0, (int)OneHour.TotalMinutes,
				GetMinuteIncrement());
		}
		protected virtual IItemsProvider CreateSecondsProvider() {
			return SetupProvider(new TimeSpanSecondsItemsProvider(), TimeSpanMaskPart.Seconds, IsSeniorSecond, 0, (int)OneMin.TotalSeconds,
				GetSecondIncrement());
		}
		protected virtual IItemsProvider CreateMillisecondsProvider() {
			return SetupProvider(new TimeSpanMillisecondsItemsProvider(), TimeSpanMaskPart.Milliseconds, IsSeniorMillisecond, 0, (int)OneSec.TotalMilliseconds);
		}
		/// <summary>
		/// Bounds every panel index: the day span of TimeSpan divided by the container's item
		/// height; GetTotalValue and SetupProvider clamp to it.
		/// </summary>
		int PickContainerMinValue => TimeSpan.MinValue.Days / PickContainer.OuterItemSize.Height;
		int PickContainerMaxValue => TimeSpan.MaxValue.Days / PickContainer.OuterItemSize.Height;
		/// <summary>
		/// Sets up a provider's index range from GetStartItemIndex and GetLastItemIndex, clamped to
		/// the pick container bounds, and returns null for an empty range so the caller gets no
		/// panel.
		/// </summary>
		protected virtual IItemsProvider SetupProvider(TimeSpanElementsItemsProvider provider, TimeSpanMaskPart part, bool isSenior, int minFormat, int maxFormat, int increment = 1) {
			int min = Math.Max(PickContainerMinValue, GetStartItemIndex(provider));
			int max = Math.Min(PickContainerMaxValue, GetLastItemIndex(provider));
			// Example: minutes with a step of 5, start 0 and last 60, give range 60 and 60 / 5 =
			// 12 items.
			var range = Math.Abs(max - min);
			if(range == 0)
				return null;
			provider.Increment = increment;
			provider.SetMinMaxValue(min, max);
			provider.SetItemsCount(range / increment);
			return provider;
		}
		bool IsMidToDay => false;
		/// <summary>
		/// The mid flags are true when every larger unit of the current value is zero, so this
		/// panel can cross from negative to positive.
		/// </summary>
		bool IsMidToHour => TimeSpan.Zero.Days == this.TimeSpan.Days;
		bool IsMidToMin => TimeSpan.Zero.Days == this.TimeSpan.Days && TimeSpan.Zero.Hours == this.TimeSpan.Hours;
		bool IsMidToSec => TimeSpan.Zero.Days == this.TimeSpan.Days && TimeSpan.Zero.Hours == this.TimeSpan.Hours && TimeSpan.Zero.Minutes == this.TimeSpan.Minutes;
		bool IsMidToMillisec => TimeSpan.Zero.Days == this.TimeSpan.Days && TimeSpan.Zero.Hours == this.TimeSpan.Hours && TimeSpan.Zero.Minutes == this.TimeSpan.Minutes && TimeSpan.Zero.Seconds == this.TimeSpan.Seconds;
		bool IsLeftLimitDay => false;
		bool IsRightLimitDay => false;
		/// <summary>
		/// The limit flags are true when all larger units match MinValue (left) or MaxValue
		/// (right), so this panel must stop at that bound's component.
		/// </summary>
		bool IsLeftLimitHour => MinValue.Days == TimeSpan.Days;
		bool IsRightLimitHour => MaxValue.Days == TimeSpan.Days;
		bool IsLeftLimitMin => MinValue.Days == TimeSpan.Days && MinValue.Hours == TimeSpan.Hours;
		bool IsRightLimitMin => MaxValue.Days == TimeSpan.Days && MaxValue.Hours == TimeSpan.Hours;
		bool IsLeftLimitSec => MinValue.Days == TimeSpan.Days && MinValue.Hours == TimeSpan.Hours && MinValue.Minutes == TimeSpan.Minutes;
		bool IsRightLimitSec => MaxValue.Days == TimeSpan.Days && MaxValue.Hours == TimeSpan.Hours && MaxValue.Minutes == TimeSpan.Minutes;
		bool IsLeftLimitMillisec => MinValue.Days == TimeSpan.Days && MinValue.Hours == TimeSpan.Hours && MinValue.Minutes == TimeSpan.Minutes && MinValue.Seconds == TimeSpan.Seconds;
		bool IsRightLimitMillisec => MaxValue.Days == TimeSpan.Days && MaxValue.Hours == TimeSpan.Hours && MaxValue.Minutes == TimeSpan.Minutes && MaxValue.Seconds == TimeSpan.Seconds;
		/// <summary>
		/// Chooses the lower index for a provider by its time unit, using that unit's senior, limit
		/// and mid flags; unknown providers start at 0.
		/// </summary>
		protected override int GetStartItemIndex(BaseCalendarItemsProvider provider) {
			if(provider is TimeSpanDaysItemsProvider)
				return GetStartItemIndexCore(TimeSpanMaskPart.Days, IsSeniorDay, IsLeftLimitDay, IsRightLimitDay, IsMidToDay);
			if(provider is TimeSpanHoursItemsProvider)
				return GetStartItemIndexCore(TimeSpanMaskPart.Hours, IsSeniorHour, IsLeftLimitHour, IsRightLimitHour, IsMidToHour);
			if(provider is TimeSpanMinutesItemsProvider)
				return GetStartItemIndexCore(TimeSpanMaskPart.Minutes, IsSeniorMinute, IsLeftLimitMin, IsRightLimitMin, IsMidToMin);
			if(provider is TimeSpanSecondsItemsProvider)
				return GetStartItemIndexCore(TimeSpanMaskPart.Seconds, IsSeniorSecond, IsLeftLimitSec, IsRightLimitSec, IsMidToSec);
			if(provider is TimeSpanMillisecondsItemsProvider)
				return GetStartItemIndexCore(TimeSpanMaskPart.Milliseconds, IsSeniorMillisecond, IsLeftLimitMillisec, IsRightLimitMillisec, IsMidToMillisec);
			return 0;
		}
		/// <summary>
		/// Upper-index counterpart of GetStartItemIndex, with the same dispatch by provider type.
		/// </summary>
		protected override int GetLastItemIndex(BaseCalendarItemsProvider provider) {
			if(provider is TimeSpanDaysItemsProvider)
				return GetLastItemIndexCore(TimeSpanMaskPart.Days, IsSeniorDay, IsLeftLimitDay, IsRightLimitDay, IsMidToDay);
			if(provider is TimeSpanHoursItemsProvider)
				return GetLastItemIndexCore(TimeSpanMaskPart.Hours, IsSeniorHour, IsLeftLimitHour, IsRightLimitHour, IsMidToHour);
			if(provider is TimeSpanMinutesItemsProvider)
				return GetLastItemIndexCore(TimeSpanMaskPart.Minutes, IsSeniorMinute, IsLeftLimitMin, IsRightLimitMin, IsMidToMin);
			if(provider is TimeSpanSecondsItemsProvider)
				return GetLastItemIndexCore(TimeSpanMaskPart.Seconds, IsSeniorSecond, IsLeftLimitSec, IsRightLimitSec, IsMidToSec);
			if(provider is TimeSpanMillisecondsItemsProvider)
				return GetLastItemIndexCore(TimeSpanMaskPart.Milliseconds, IsSeniorMillisecond, IsLeftLimitMillisec, IsRightLimitMillisec, IsMidToMillisec);
			return 0;
		}
		/// <summary>
		/// Returns the exclusive upper index for a part; the +1 on values taken from MaxValue lets
		/// the bound itself be selected.
		/// </summary>
		private int GetLastItemIndexCore(TimeSpanMaskPart part, bool isSenior, bool isLeftLimit, bool isRightLimit, bool isMid) {
			// In restricted input mode each part spans its full unit range (for example 24 hours)
			// whatever the bounds are.
			if(IsRestrictedMode) return OneValue(part);
			if(isMid) {
				// Example: hours as the senior part with MaxValue 1 day 3 hours gives total hours
				// 27, so the last index is 28.
				if(isSenior) return (int)GetTotalValue(MaxValue, part) + 1;
				else if(isRightLimit) return (int)GetValue(MaxValue, part) + 1;
				else return OneValue(part);
			}
			else if(isLeftLimit) {
				// On the first panel at the lower limit, the end comes from MinValue's component,
				// which is negative when MinValue is negative.
				if(IsFirstPanel(part)) return (int)GetValue(MinValue, part);
				if(MinValue < TimeSpan.Zero && !isMid) return Math.Abs((int)GetValue(MinValue, part)) + 1;
				else return OneValue(part);
			}
			else if(isRightLimit) {
				// Example: hours, not senior, at the right limit with MaxValue 2 days 5 hours and
				// a current value of 2 days, gives 5 + 1 = 6, so hours 0..5 can be picked.
				if(isSenior) return (int)GetTotalValue(MaxValue, part) + 1;
				if(MaxValue < TimeSpan.Zero & isMid) return Math.Abs((int)GetValue(MaxValue, part)) + 1;
				if(MaxValue > TimeSpan.Zero) return (int)GetValue(MaxValue, part) + 1;
				return OneValue(part);
			}
			else {
				// Away from both limits a non-senior part offers one full unit cycle.
				if(isSenior) return (int)GetTotalValue(MaxValue, part) + 1;
				return OneValue(part);
			}
		}
		/// <summary>
		/// Returns the lower index for a part; it is negative only when the value may go below zero
		/// on this panel.
		/// </summary>
		private int GetStartItemIndexCore(TimeSpanMaskPart part, bool isSenior, bool isLeftLimit, bool isRightLimit, bool isMid) {
			if(isMid) {
				// A senior part starts at MinValue's total in that unit, clamped by GetTotalValue.
				if(isSenior) return (int)GetTotalValue(MinValue, part);
				// When negatives are allowed and the larger units are zero, a non-limit panel
				// mirrors its range: hours start at -24 + 1 = -23.
				if(AllowNegativeValue)
					if(!isLeftLimit)
						return -OneValue(part) + 1;
					else
						return (int)GetValue(MinValue, part);
				return 0;
			}
			else if(isLeftLimit) {
				// At the lower limit only the first panel takes its start from MinValue; panels
				// after it start at zero.
				if(!IsFirstPanel(part))
					return 0;
				if(!isSenior)
					return (int)GetValue(MinValue, part);
				return (int)GetTotalValue(MinValue, part);
			}
			else {
				// Away from the lower limit only the senior part can start below zero.
				if(isSenior) return (int)GetTotalValue(MinValue, part);
				return 0;
			}
		}
		/// <summary>
		/// Every provider is refreshed on each change, as ShouldUpdatePanels also says.
		/// </summary>
		protected override bool ShouldUpdatePanel(IItemsProvider provider) {
			return true;
		}
		/// <summary>
		/// Reads the panels into TimeSpan, whose setter clamps it, then recomputes every panel
		/// range from the new value and relays out.
		/// </summary>
		public override void OnDateChanged() {
			TimeSpan = GetTimeSpanFromContainer();
			UpdatePanels();
			Calendar.LayoutChanged();
		}
		/// <summary>
		/// Recomputes a provider's range like SetupProvider does, but without the container clamp
		/// and keeping the provider even when the range is empty.
		/// </summary>
		protected override void UpdateMinMaxValue(BaseCalendarItemsProvider provider) {
			int min = GetStartItemIndex(provider);
			int max = GetLastItemIndex(provider);
			((TimeSpanElementsItemsProvider)provider).SetMinMaxValue(min, max);
			((TimeSpanElementsItemsProvider)provider).SetItemsCount((max - min) / provider.Increment);
		}
		/// <summary>
		/// Relies on Providers and PickContainer.Items sharing the same order, so index i finds the
		/// panel for the provider of the exact given type; it returns 0 if there is none.
		/// </summary>
		protected override int GetValueFromContainer(Type type) {
			for(int i = 0; i < Providers.Count; i++)
				if(Providers[i].GetType() == type) {
					int value = PickContainer.FindPanelByItem(PickContainer.Items[i]).SelectedItemIndex;
					// Minute and second panels list one item per step, so the index is scaled
					// back: item 7 at a 5-minute step is 35 minutes.
					if(IsMinsItemsProvider(type)) return value * GetMinuteIncrement();
					else if(IsSecondsItemsProvider(type)) return value * GetSecondIncrement();
					else return value;
				}
			return 0;
		}
		protected override bool IsMinsItemsProvider(Type type) { return type == typeof(TimeSpanMinutesItemsProvider); }
		protected override bool IsSecondsItemsProvider(Type type) { return type == typeof(TimeSpanSecondsItemsProvider); }
		/// <summary>
		/// Inverse of GetValueFromContainer: maps the current TimeSpan to each panel's selected
		/// index, dividing minutes and seconds by their step.
		/// </summary>
		protected override int GetValueForPanel(IItemsProvider iItemsProvider) {
			if(iItemsProvider is TimeSpanDaysItemsProvider)
				return GetDaysForPanel(TimeSpan);
			if(iItemsProvider is TimeSpanHoursItemsProvider)
				return GetHoursForPanel(TimeSpan);
			if(iItemsProvider is TimeSpanMinutesItemsProvider)
				return GetMinutesForPanel(TimeSpan) / (GetMinuteIncrement());
			if(iItemsProvider is TimeSpanSecondsItemsProvider)
				return GetSecondsForPanel(TimeSpan) / (GetSecondIncrement());
			if(iItemsProvider is TimeSpanMillisecondsItemsProvider)
				return GetMillisecondsForPanel(TimeSpan);
			return 0;
		}
		/// <summary>
		/// Builds a date rather than a time span; only a date DaysItemsProvider changes the day,
		/// and every other provider returns the container's date unchanged.
		/// </summary>
		public override DateTime GetDateFromIndex(IItemsProvider provider, int itemIndex) {
			DateTime dt = GetDateTimeFromContainer();
			// A negative index maps to MaxDays - 1; otherwise the zero-based index becomes a
			// one-based day.
			int day = itemIndex < 0 ? Properties.MaxDays - 1 : itemIndex + 1;
			if(provider is DaysItemsProvider) {
				// A day beyond the month's length leaves the date unchanged instead of throwing
				// from the DateTime constructor.
				if(day > DateTime.DaysInMonth(dt.Year, dt.Month))
					return dt;
				return new DateTime(dt.Year, dt.Month, day);
			}
			return dt;
		}
		/// <summary>
		/// Reads the "inputMode" mask setting, with Overall as the default when it is unset.
		/// </summary>
		protected bool IsRestrictedMode {
			get { return Properties.MaskSettings.GetValueOrDefault<TimeSpanMaskInputMode>("inputMode", TimeSpanMaskInputMode.Overall) == TimeSpanMaskInputMode.Restricted; }
		}
		/// <summary>
		/// Exactly one part is senior: the largest unit in the mask, since each flag excludes every
		/// larger unit that is present.
		/// </summary>
		protected bool IsSeniorDay => Formats.Any(x => x is DateTimeMaskFormatElement_d);
		protected bool IsSeniorHour => Formats.Any(x => x is DateTimeMaskFormatElement_h12) && !IsSeniorDay;
		protected bool IsSeniorMinute => Formats.Any(x => x is DateTimeMaskFormatElement_Min) && !IsSeniorHour && !IsSeniorDay;
		protected bool IsSeniorSecond => Formats.Any(x => x is DateTimeMaskFormatElement_s) && !IsSeniorMinute && !IsSeniorHour && !IsSeniorDay;
		protected bool IsSeniorMillisecond => Formats.Any(x => x is DateTimeMaskFormatElement_Millisecond) && !IsSeniorSecond && !IsSeniorMinute && !IsSeniorHour && !IsSeniorDay;
		/// <summary>
		/// Comes from the time-span editor's properties, not from this calendar's Properties.
		/// </summary>
		protected bool AllowNegativeValue => Calendar.TimeSpanEdit.Properties.GetAllowNegativeValues();
		/// <summary>
		/// Effective lower bound: the configured minimum, or TimeSpan.MinValue when none is set,
		/// raised to zero when negatives are not allowed.
		/// </summary>
		TimeSpan MinValue {
			get {
				TimeSpan properitesMinValue = this.Properties.MinValue.GetValueOrDefault(TimeSpan.MinValue);
				if(!AllowNegativeValue && properitesMinValue < TimeSpan.Zero)
					return TimeSpan.Zero;
				return properitesMinValue;
			}
		}
		/// <summary>
		/// Effective upper bound, defaulting to TimeSpan.MaxValue when none is set.
		/// </summary>
		TimeSpan MaxValue => Properties.MaxValue.GetValueOrDefault(TimeSpan.MaxValue);
		/// <summary>
		/// Unit spans used for full-cycle counts: 24 hours, 60 minutes, 60 seconds, 1000
		/// milliseconds.
		/// </summary>
		protected TimeSpan OneDay => new TimeSpan(1, 0, 0, 0);
		protected TimeSpan OneHour => new TimeSpan(0, 1, 0, 0);
		protected TimeSpan OneMin => new TimeSpan(0, 0, 1, 0);
		protected TimeSpan OneSec => new TimeSpan(0, 0, 0, 1);
		/// <summary>
		/// Maps a mask element to a panel provider; other elements, and parts whose range comes out
		/// empty, yield null.
		/// </summary>
		public override IItemsProvider CreateNewProvider(DateTimeMaskFormatElementEditable editableFormat) {
			if(editableFormat is DateTimeMaskFormatElement_d)
				return CreateDaysProvider();
			else if(editableFormat is DateTimeMaskFormatElement_h12)
				return CreateHoursProvider();
			else if(editableFormat is DateTimeMaskFormatElement_Min)
				return CreateMinutesProvider();
			else if(editableFormat is DateTimeMaskFormatElement_s)
				return CreateSecondsProvider();
			else if(editableFormat is DateTimeMaskFormatElement_Millisecond)
				return CreateMillisecondsProvider();
			else
				return null;
		}
		/// <summary>
		/// Checks the first non-literal mask element, so separators such as ":" are skipped.
		/// </summary>
		protected virtual bool IsFirstFormat(TimeSpanMaskPart part) {
			DateTimeMaskFormatElement format = Formats.Where(f => !(f is DateTimeMaskFormatElementLiteral)).FirstOrDefault();
			if(format == null) return false;
			switch(part) {
				case TimeSpanMaskPart.Days: return format is DateTimeMaskFormatElement_d;
				case TimeSpanMaskPart.Hours: return format is DateTimeMaskFormatElement_h12;
				case TimeSpanMaskPart.Minutes: return format is DateTimeMaskFormatElement_Min;
				case TimeSpanMaskPart.Seconds: return format is DateTimeMaskFormatElement_s;
				case TimeSpanMaskPart.Milliseconds: return format is DateTimeMaskFormatElement_Millisecond;
				default: return false;
			}
		}
		/// <summary>
		/// Checks the first created provider rather than the mask; parts with no panel can make
		/// this differ from IsFirstFormat.
		/// </summary>
		protected virtual bool IsFirstPanel(TimeSpanMaskPart part) {
			TimeSpanElementsItemsProvider provider = (TimeSpanElementsItemsProvider)Providers.FirstOrDefault();
			if(provider == null) return false;
			switch(part) {
				case TimeSpanMaskPart.Days: return provider is TimeSpanDaysItemsProvider;
				case TimeSpanMaskPart.Hours: return provider is TimeSpanHoursItemsProvider;
				case TimeSpanMaskPart.Minutes: return provider is TimeSpanMinutesItemsProvider;
				case TimeSpanMaskPart.Seconds: return provider is TimeSpanSecondsItemsProvider;
				case TimeSpanMaskPart.Milliseconds: return provider is TimeSpanMillisecondsItemsProvider;
				default: return false;
			}
		}
		/// <summary>
		/// Truncates the total toward zero and clamps it to the container bounds: 1 day 3.5 hours
		/// gives 27 hours.
		/// </summary>
		protected long GetTotalValue(TimeSpan value, TimeSpanMaskPart format) {
			switch(format) {
				case TimeSpanMaskPart.Days:
					return Math.Max(PickContainerMinValue, Math.Min((long)value.TotalDays, PickContainerMaxValue));
				case TimeSpanMaskPart.Hours:
					return Math.Max(PickContainerMinValue, Math.Min((long)value.TotalHours, PickContainerMaxValue));
				case TimeSpanMaskPart.Minutes:
					return Math.Max(PickContainerMinValue, Math.Min((long)value.TotalMinutes, PickContainerMaxValue));
				case TimeSpanMaskPart.Seconds:
					return Math.Max(PickContainerMinValue, Math.Min((long)value.TotalSeconds, PickContainerMaxValue));
				case TimeSpanMaskPart.Milliseconds:
					return Math.Max(PickContainerMinValue, Math.Min((long)value.TotalMilliseconds, PickContainerMaxValue));
				default: return 0L;
			}
		}
		/// <summary>
		/// Returns only the component within its larger unit, which carries the sign of a negative
		/// span.
		/// </summary>
		protected long GetValue(TimeSpan value, TimeSpanMaskPart part) {
			switch(part) {
				case TimeSpanMaskPart.Days: return value.Days;
				case TimeSpanMaskPart.Hours: return value.Hours;
				case TimeSpanMaskPart.Minutes: return value.Minutes;
				case TimeSpanMaskPart.Seconds: return value.Seconds;
				case TimeSpanMaskPart.Milliseconds: return value.Milliseconds;
				default: return 0L;
			}
		}
		/// <summary>
		/// Number of items in one full cycle of a part; days use the largest day count of TimeSpan
		/// minus one.
		/// </summary>
		private int OneValue(TimeSpanMaskPart part) {
			switch(part) {
				case TimeSpanMaskPart.Days:
					return TimeSpan.MaxValue.Days - 1;
				case TimeSpanMaskPart.Hours:
					return (int)OneDay.TotalHours;
				case TimeSpanMaskPart.Minutes:
					return (int)OneHour.TotalMinutes;
				case TimeSpanMaskPart.Seconds:
					return (int)OneMin.TotalSeconds;
				case TimeSpanMaskPart.Milliseconds:
					return (int)OneSec.TotalMilliseconds;
				default: return 0;
			}
		}
		/// <summary>
		/// Rebuilds the value from the panel selections; a missing panel adds 0.
		/// </summary>
		internal protected TimeSpan GetTimeSpanFromContainer() {
			int daysValue = GetValueFromContainer(typeof(TimeSpanDaysItemsProvider)),
				hoursValue = GetValueFromContainer(typeof(TimeSpanHoursItemsProvider)),
				minutesValue = GetValueFromContainer(typeof(TimeSpanMinutesItemsProvider)),
				secondsValue = GetValueFromContainer(typeof(TimeSpanSecondsItemsProvider)),
				millisecondsValue = GetValueFromContainer(typeof(TimeSpanMillisecondsItemsProvider));
			// If any panel is negative, the magnitudes are combined and negated: hours -3 with
			// minutes 15 gives -(3h 15m).
			bool isPanelReverse = daysValue < 0 || hoursValue < 0 || minutesValue < 0 || secondsValue < 0 || millisecondsValue < 0;
			TimeSpan tm = new TimeSpan(Math.Abs(daysValue), Math.Abs(hoursValue), Math.Abs(minutesValue), Math.Abs(secondsValue), Math.Abs(millisecondsValue));
			if(isPanelReverse)
				return TimeSpan.Zero - tm;
			return tm;
		}
		/// <summary>
		/// The tick converters use the given value only if that unit is editable, else the editor's
		/// current panel value, multiplied by ticks per unit (10,000 per millisecond) and floored
		/// at zero.
		/// </summary>
		protected virtual long ConvertDaysToTicks(long days) {
			return Math.Max(0L, (Properties.AllowEditDays ? days : GetDaysForPanel(Calendar.TimeSpanEdit.TimeSpan)) * 864000000000);
		}
		protected virtual long ConvertHoursToTicks(long hours) {
			return Math.Max(0L, (Properties.AllowEditHours ? hours : GetHoursForPanel(Calendar.TimeSpanEdit.TimeSpan)) * 36000000000);
		}
		protected virtual long ConvertMinutesToTicks(long minutes) {
			return Math.Max(0L, (Properties.AllowEditMinutes ? minutes : GetMinutesForPanel(Calendar.TimeSpanEdit.TimeSpan)) * 600000000);
		}
		protected virtual long ConvertSecondsToTicks(long seconds) {
			return Math.Max(0L, (Properties.AllowEditSeconds ? seconds : GetSecondsForPanel(Calendar.TimeSpanEdit.TimeSpan)) * 10000000);
		}
		protected virtual long ConvertMillisecondsToTicks(long milliseconds) {
			return Math.Max(0L, (Properties.AllowEditMilliseconds ? milliseconds : GetMillisecondsForPanel(Calendar.TimeSpanEdit.TimeSpan)) * 10000);
		}
		/// <summary>
		/// The panel getters differ only in which part and which senior and mid flags they pass to
		/// GetValueForPanelCore.
		/// </summary>
		protected virtual int GetDaysForPanel(TimeSpan time) {
			return GetValueForPanelCore(IsSeniorDay, IsMidToDay, time, TimeSpanMaskPart.Days);
		}
		protected virtual int GetHoursForPanel(TimeSpan time) {
			return GetValueForPanelCore(IsSeniorHour, IsMidToHour, time, TimeSpanMaskPart.Hours);
		}
		protected virtual int GetMinutesForPanel(TimeSpan time) {
			return GetValueForPanelCore(IsSeniorMinute, IsMidToMin, time, TimeSpanMaskPart.Minutes);
		}
		protected virtual int GetSecondsForPanel(TimeSpan time) {
			return GetValueForPanelCore(IsSeniorSecond, IsMidToSec, time, TimeSpanMaskPart.Seconds);
		}
		protected virtual int GetMillisecondsForPanel(TimeSpan time) {
			return GetValueForPanelCore(IsSeniorMillisecond, IsMidToMillisec, time, TimeSpanMaskPart.Milliseconds);
		}
		/// <summary>
		/// The senior part shows totals and other parts show components; the sign is kept only for
		/// the leading mask element or a panel crossing zero.
		/// </summary>
		protected virtual int GetValueForPanelCore(bool isSeniorFormat, bool isMid, TimeSpan value, TimeSpanMaskPart part) {
			var res = isSeniorFormat ? GetTotalValue(value, part) : GetValue(value, part);
			// Elsewhere the sign is dropped, because the leading panel already carries the span's
			// sign.
			bool cond = IsFirstFormat(part) || isMid;
			if(cond)
				return (int)res;
			else
				return (int)Math.Abs(res);
		}
		/// <summary>
		/// Panels may wrap around only when negatives are allowed and the senior part leads the
		/// mask.
		/// </summary>
		protected override bool AllowLoop(IItemsProvider provider) {
			return AllowNegativeValue && IsFirstSenior;
		}
		/// <summary>
		/// True when the largest unit in the mask is also its first non-literal element.
		/// </summary>
		protected bool IsFirstSenior {
			get {
				return (IsSeniorDay && IsFirstFormat(TimeSpanMaskPart.Days)) ||
				(IsSeniorHour && IsFirstFormat(TimeSpanMaskPart.Hours)) ||
				(IsSeniorMinute && IsFirstFormat(TimeSpanMaskPart.Minutes)) ||
				(IsSeniorSecond && IsFirstFormat(TimeSpanMaskPart.Seconds)) ||
				(IsSeniorMillisecond && IsFirstFormat(TimeSpanMaskPart.Milliseconds));
			}
		}
	}
}
