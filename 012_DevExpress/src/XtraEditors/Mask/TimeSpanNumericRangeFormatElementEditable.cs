/*
 * Mask format elements that each edit one unit (days, hours or minutes) of a TimeSpan, which is
 * carried as DateTime ticks. When an element is edited, it works out a numeric range from the
 * repository item's MinValue and MaxValue and creates a TimeSpanNumericRangeElementEditor for that
 * range. When the edit is applied, it rebuilds the TimeSpan from the edited unit and the other
 * units, clamping the smaller units against the bounds. The senior (largest shown) unit edits
 * whole totals, so 1 day 2 hours with hours as senior shows 26, while smaller units show their
 * component. The editor subclass adds wrap-around spinning and turns insert exceptions into a
 * refusal.
 */
using System;
using DevExpress.Data.Mask;
using System.Globalization;
using DevExpress.Data.Mask.Internal;
using DevExpress.XtraEditors.Repository;
using System.Runtime.CompilerServices;
namespace DevExpress.XtraEditors.Mask {
	public class TimeSpanNumericRangeElementEditor : DateTimeNumericRangeElementEditor {
		public TimeSpanNumericRangeElementEditor(int minValue, int maxValue, int minDigits, int maxDigits)
			: base(minValue, maxValue, minDigits, maxDigits)
		{
		}
		public TimeSpanNumericRangeElementEditor(int initialValue, int minValue, int maxValue, int minDigits, int maxDigits)
			: base(initialValue, minValue, maxValue, minDigits, maxDigits)
		{
		}
		/// <summary>
		/// Any exception from the base insert counts as rejected input and returns false, so the
		/// exception does not reach the caller.
		/// </summary>
		public override bool Insert(string inserted) {
			try {
				return base.Insert(inserted);
			} catch {
				return false;
			}
		}
		public bool SpinUp(out bool isNextUp) {
			// This wraps past the top: with max 23 and current 23, 24 exceeds the max, so the
			// value becomes MinValue and isNextUp is true. It returns false only when the value is
			// unchanged and the editor is not Touched, for example when min equals max.
			int newValue = CurrentValue + 1;
			isNextUp = newValue > MaxValue;
			if(isNextUp)
				newValue = MinValue;
			if(newValue != CurrentValue || Touched) {
				SetUntouchedValue(newValue);
				return true;
			}
			return false;
		}
		public bool SpinDown(out bool isNextUp) {
			// This mirrors SpinUp; here isNextUp reports an underflow that wrapped around to
			// MaxValue.
			int newValue = CurrentValue - 1;
			isNextUp = newValue < MinValue;
			if(isNextUp)
				newValue = MaxValue;
			if(newValue != CurrentValue || Touched) {
				SetUntouchedValue(newValue);
				return true;
			}
			return false;
		}
	}
	public abstract class TimeSpanNumericRangeFormatElementEditable : DateTimeMaskFormatElementEditable {
		/// <summary>
		/// This is the repository item that supplies the bounds, the senior-unit flags and the edit
		/// format.
		/// </summary>
		RepositoryItemTimeSpanEdit properties;
		DateTimeFormatInfo formatInfo;
		string mask;
		public override DevExpress.Data.Mask.Internal.DateTimePart DateTimePart {
			get { return default(DevExpress.Data.Mask.Internal.DateTimePart); }
		}
		/// <summary>
		/// The Senior members return bound totals as doubles, and the Junior members return a
		/// single component of the bound. The NotLimiter members give the full range to use when no
		/// bound applies.
		/// </summary>
		protected abstract double MinValueCoreAsSenior { get; }
		protected abstract int MinValueCoreAsJunior { get; }
		protected abstract double MaxValueCoreAsSenior { get; }
		protected abstract int MaxValueCoreAsJunior { get; }
		protected abstract int MaxValueNotLimiter { get; }
		protected abstract int MinValueNotLimiter { get; }
		protected abstract bool CanLimitedTop(TimeSpan currentValue);
		protected abstract bool CanLimitedBottom(TimeSpan currentValue);
		protected abstract int GetInitialValue(DateTime value);
		protected abstract SeniorFormat CurrentFormat { get; }
		public TimeSpanNumericRangeFormatElementEditable(string mask, DateTimeFormatInfo formatInfo, RepositoryItemTimeSpanEdit properties)
			: base(mask, formatInfo) {
			this.properties = properties;
			this.formatInfo = formatInfo;
			this.mask = mask;
		}
		public override DateTimeElementEditor CreateElementEditor(DateTimeMaskValueEnvelope editedDateTimeEnvelope) {
			// The DateTime ticks are reinterpreted as a TimeSpan.
			DateTime editedDateTime = (DateTime)editedDateTimeEnvelope.Unpack();
			TimeSpan currentValue = new TimeSpan(editedDateTime.Ticks);
			// Bounds are clamped to at least 0. The maximum digit count is the larger of MinDigits
			// and the width of maxValue, so max 838 with mask "hh" gives 3.
			int minValue = Math.Max(0, GetMinValue(currentValue));
			int maxValue = Math.Max(0, GetMaxValue(currentValue));
			return new TimeSpanNumericRangeElementEditor(
				GetInitialValue(editedDateTime),
				minValue, maxValue, MinDigits, Math.Max(MinDigits, maxValue.ToString().Length));
		}
		/// <summary>
		/// This reads .Value directly; callers check HasValue first.
		/// </summary>
		protected TimeSpan MinValueCore { get { return Properties.MinValue.Value; } }
		protected int MinValue {
			get {
				if(!Properties.MinValue.HasValue)
					return MinValueNotLimiter;
				else {
					if(!IsSeniorFormat)
						return MinValueCoreAsJunior;
					// A senior minimum of 1.5 days floors to 1, while a junior minimum of 1d 5h in
					// hours gives 5.
					return (int)Math.Floor(MinValueCoreAsSenior);
				}
			}
		}
		protected TimeSpan MaxValueCore { get { return Properties.MaxValue.Value; } }
		protected int MaxValue {
			get {
				if(!Properties.MaxValue.HasValue)
					return MaxValueNotLimiter;
				else {
					if(!IsSeniorFormat)
						return MaxValueCoreAsJunior;
					// Floor yields the last whole unit not above the maximum: 3.5 days gives
					// 3, and exactly 3 days gives 3.
					return (int)(Math.Floor(MaxValueCoreAsSenior));
				}
			}
		}
		/// <summary>
		/// A senior unit always uses the bound. A junior unit uses it only when the larger units
		/// match the bound's, so with max 2d 5h and current 2 days the hours max is 5, and with 1
		/// day it is MaxValueNotLimiter.
		/// </summary>
		protected int GetMaxValue(TimeSpan currentValue) {
			if(IsSeniorFormat)
				return MaxValue;
			else {
				if(CanLimitedTop(currentValue))
					return MaxValue;
				else
					return MaxValueNotLimiter;
			}
		}
		protected int GetMinValue(TimeSpan currentValue) {
			if(IsSeniorFormat)
				return MinValue;
			else {
				if(CanLimitedBottom(currentValue))
					return MinValue;
				else
					return MinValueNotLimiter;
			}
		}
		/// <summary>
		/// The default width is the mask text length, so "hh" gives 2.
		/// </summary>
		protected virtual int MinDigits {
			get { return mask.Length; }
		}
		public DateTimeFormatInfo FormatInfo {
			get { return formatInfo; }
		}
		public RepositoryItemTimeSpanEdit Properties {
			get { return properties; }
		}
		protected virtual string FormatString {
			get {
				// The format string is lowercased before it is passed to
				// TimeSpanParser.GetSeniorFormat.
				return Properties.EditFormat.FormatString.ToLower();
			}
		}
		protected SeniorFormat SeniorFormat {
			get {
				// A non-empty edit format decides. Otherwise the first set IsSenior flag, checked
				// from day down to millisecond, decides, and if none is set the result is None.
				if(!string.IsNullOrEmpty(FormatString))
					return TimeSpanParser.GetSeniorFormat(FormatString);
				if(Properties.IsSeniorDay)
					return SeniorFormat.Days;
				if(Properties.IsSeniorHour)
					return SeniorFormat.Hours;
				if(Properties.IsSeniorMinute)
					return SeniorFormat.Minutes;
				if(Properties.IsSeniorSecond)
					return SeniorFormat.Seconds;
				if(Properties.IsSeniorMillisecond)
					return SeniorFormat.Milliseconds;
				return SeniorFormat.None;
			}
		}
		protected virtual int GetDaysCore(DateTime value) {
			// Each Core getter reinterprets the ticks as a TimeSpan and reads one component.
			return new TimeSpan(value.Ticks).Days;
		}
		protected virtual int GetHoursCore(DateTime value) {
			return new TimeSpan(value.Ticks).Hours;
		}
		protected virtual int GetMinutesCore(DateTime value) {
			return new TimeSpan(value.Ticks).Minutes;
		}
		protected virtual int GetSecondsCore(DateTime value) {
			return new TimeSpan(value.Ticks).Seconds;
		}
		protected virtual int GetMillisecondsCore(DateTime value) {
			return new TimeSpan(value.Ticks).Milliseconds;
		}
		protected virtual int GetTotalDaysCore(DateTime value) {
			// Totals are floored, so 1.9 days gives 1.
			return (int)Math.Floor(new TimeSpan(value.Ticks).TotalDays);
		}
		protected virtual int GetTotalHoursCore(DateTime value) {
			return (int)Math.Floor(new TimeSpan(value.Ticks).TotalHours);
		}
		protected virtual int GetTotalMinutesCore(DateTime value) {
			return (int)Math.Floor(new TimeSpan(value.Ticks).TotalMinutes);
		}
		protected virtual int GetTotalSecondsCore(DateTime value) {
			return (int)Math.Floor(new TimeSpan(value.Ticks).TotalSeconds);
		}
		protected virtual int GetTotalMillisecondsCore(DateTime value) {
			return (int)Math.Floor(new TimeSpan(value.Ticks).TotalMilliseconds);
		}
		protected virtual int GetDays(DateTime value) {
			if(SeniorFormat < SeniorFormat.Days)
				return 0;
			return GetDaysCore(value);
		}
		protected virtual int GetHours(DateTime value) {
			// This returns 0 when SeniorFormat compares below Hours, the floored total when hours
			// are the senior unit, and otherwise the 0 to 23 component. With hours senior, 1d 2h
			// gives 26.
			if(SeniorFormat < SeniorFormat.Hours)
				return 0;
			if(SeniorFormat == SeniorFormat.Hours)
				return GetTotalHoursCore(value);
			return GetHoursCore(value);
		}
		protected virtual int GetMinutes(DateTime value) {
			if(SeniorFormat < SeniorFormat.Minutes)
				return 0;
			if(SeniorFormat == SeniorFormat.Minutes)
				return GetTotalMinutesCore(value);
			return GetMinutesCore(value);
		}
		protected virtual int GetSeconds(DateTime value) {
			if(SeniorFormat < SeniorFormat.Seconds)
				return 0;
			if(SeniorFormat == SeniorFormat.Seconds)
				return GetTotalSecondsCore(value);
			return GetSecondsCore(value);
		}
		protected virtual int GetMilliseconds(DateTime value) {
			if(SeniorFormat < SeniorFormat.Milliseconds)
				return 0;
			if(SeniorFormat == SeniorFormat.Milliseconds)
				return GetTotalMillisecondsCore(value);
			return GetMillisecondsCore(value);
		}
		public override DateTimeMaskValueEnvelope ApplyElement(int result, DateTimeMaskValueEnvelope editedDateTime) {
			return DateTimeMaskValueEnvelope.CreateFromDateTime(ApplyElement(result, (DateTime)editedDateTime.Unpack()));
		}
		DateTime ApplyElement(int result, DateTime editedDateTime) {
			// The unit named by this element's own mask takes the edited result, and the other
			// units come from the current value.
			int days = TimeSpanParser.GetSeniorFormat(mask) == SeniorFormat.Days ? result : GetDays(editedDateTime);
			int hours = TimeSpanParser.GetSeniorFormat(mask) == SeniorFormat.Hours ? result : GetHours(editedDateTime);
			int minutes = TimeSpanParser.GetSeniorFormat(mask) == SeniorFormat.Minutes ? result : GetMinutes(editedDateTime);
			int seconds = TimeSpanParser.GetSeniorFormat(mask) == SeniorFormat.Seconds ? result : GetSeconds(editedDateTime);
			int milliseconds = TimeSpanParser.GetSeniorFormat(mask) == SeniorFormat.Milliseconds ? result : GetMilliseconds(editedDateTime);
			// The smaller units are clamped in a cascade, each only while all larger components
			// equal the bound's components. For example, max 2d 5h 30m with days 2, hours 7 and
			// minutes 45 gives hours 5, then minutes 30.
			if(Properties.MinValue.HasValue) {
				TimeSpan minValue = Properties.MinValue.Value;
				if(days == minValue.Days)
					hours = Math.Max(hours, minValue.Hours);
				if(days == minValue.Days && hours == minValue.Hours)
					minutes = Math.Max(minutes, minValue.Minutes);
				if(days == minValue.Days && hours == minValue.Hours && minutes == minValue.Minutes)
					seconds = Math.Max(seconds, minValue.Seconds);
				if(days == minValue.Days && hours == minValue.Hours && minutes == minValue.Minutes && seconds == minValue.Seconds)
					milliseconds = Math.Max(milliseconds, minValue.Milliseconds);
			}
			if(Properties.MaxValue.HasValue) {
				TimeSpan maxValue = Properties.MaxValue.Value;
				if(days == maxValue.Days)
					hours = Math.Min(hours, maxValue.Hours);
				if(days == maxValue.Days && hours == maxValue.Hours)
					minutes = Math.Min(minutes, maxValue.Minutes);
				if(days == maxValue.Days && hours == maxValue.Hours && minutes == maxValue.Minutes)
					seconds = Math.Min(seconds, maxValue.Seconds);
				if(days == maxValue.Days && hours == maxValue.Hours && minutes == maxValue.Minutes && seconds == maxValue.Seconds)
					milliseconds = Math.Min(milliseconds, maxValue.Milliseconds);
			}
			// The TimeSpan constructor folds overflowing parts, so hours 26 become 1 day 2 hours
			// before the value is turned back into DateTime ticks.
			return new DateTime(new TimeSpan(days, hours, minutes, seconds, milliseconds).Ticks);
		}
		public override string Format(DateTimeMaskValueEnvelope formattedEnvelope) {
			DateTime formatted = (DateTime)formattedEnvelope.Unpack();
			// A senior unit uses the smaller of MinDigits and the width of the unbounded max, and
			// a junior unit uses that full width. With MaxHours at 24, hours get "{0:00}", so 5
			// prints as "05".
			int maxDigits = MaxValueNotLimiter.ToString().Length;
			int digits = IsSeniorFormat ?
				Math.Min(MinDigits, maxDigits) : maxDigits;
			string format = "{0:";
			for(int i = 0; i < digits; i++)
				format += "0";
			format += "}";
			int initialValue = GetInitialValue(formatted);
			if(CanOutput(initialValue))
				return string.Format(format, initialValue);
			// An empty string is returned when CanOutput rejects the value.
			return String.Empty;
		}
		protected virtual bool CanOutput(int value) {
			return true;
		}
		/// <summary>
		/// This is read only by the days element's CanOutput.
		/// </summary>
		public bool Unstable {
			get;
			set;
		}
		protected virtual bool IsSeniorFormat {
			// The element is senior when the resolved SeniorFormat equals this element's own unit.
			get { return SeniorFormat == CurrentFormat; }
		}
	}
	/// <summary>
	/// This is the days element. Days have no larger unit, so CanLimitedTop and CanLimitedBottom
	/// are false and a junior days field gets the unbounded range. The upper end of that range is
	/// MaxDays - 1.
	/// </summary>
	public class TimeSpanMaskFormatElement_d : TimeSpanNumericRangeFormatElementEditable {
		public TimeSpanMaskFormatElement_d(string mask, DateTimeFormatInfo dateTimeFormatInfo, RepositoryItemTimeSpanEdit properties)
			: base(mask, dateTimeFormatInfo, properties) {
		}
		protected override double MinValueCoreAsSenior {
			get { return MinValueCore.TotalDays; }
		}
		protected override int MinValueCoreAsJunior {
			get { return MinValueCore.Days; }
		}
		protected override double MaxValueCoreAsSenior {
			get { return MaxValueCore.TotalDays; }
		}
		protected override int MaxValueCoreAsJunior {
			get { return MaxValueCore.Days; }
		}
		protected override bool CanLimitedTop(TimeSpan currentValue) {
			return false;
		}
		protected override bool CanLimitedBottom(TimeSpan currentValue) {
			return false;
		}
		protected override int MinValueNotLimiter {
			get { return Properties.MinDays; }
		}
		protected override int MaxValueNotLimiter {
			get { return Properties.MaxDays - 1; }
		}
		protected override int GetInitialValue(DateTime value) {
			return GetDays(value);
		}
		protected override SeniorFormat CurrentFormat {
			get { return SeniorFormat.Days; }
		}
		protected override int MinDigits {
			// This reads the inherited Mask property rather than the private mask field.
			get { return Mask.Length; }
		}
		protected override bool CanOutput(int value) {
			// While Unstable is set, a zero day count prints as empty.
			if(!Unstable)
				return true;
			return value > 0;
		}
	}
	/// <summary>
	/// This is the hours element. The hours bound applies only when the current day count equals
	/// the bound's days.
	/// </summary>
	public class TimeSpanMaskFormatElement_H24 : TimeSpanNumericRangeFormatElementEditable {
		public TimeSpanMaskFormatElement_H24(string mask, DateTimeFormatInfo dateTimeFormatInfo, RepositoryItemTimeSpanEdit properties)
			: base(mask, dateTimeFormatInfo, properties) {
		}
		protected override bool CanLimitedTop(TimeSpan currentValue) {
			if(!Properties.MaxValue.HasValue)
				return false;
			bool exceed = true;
			exceed &= Properties.MaxValue.Value.Days == currentValue.Days;
			return exceed;
		}
		protected override bool CanLimitedBottom(TimeSpan currentValue) {
			if(!Properties.MinValue.HasValue)
				return false;
			bool exceed = true;
			exceed &= Properties.MinValue.Value.Days == currentValue.Days;
			return exceed;
		}
		protected override double MinValueCoreAsSenior {
			get { return MinValueCore.TotalHours; }
		}
		protected override int MinValueCoreAsJunior {
			get { return MinValueCore.Hours; }
		}
		protected override double MaxValueCoreAsSenior {
			get { return MaxValueCore.TotalHours; }
		}
		protected override int MaxValueCoreAsJunior {
			get { return MaxValueCore.Hours; }
		}
		protected override int MinValueNotLimiter {
			get { return Properties.MinHours; }
		}
		protected override int MaxValueNotLimiter {
			get { return Properties.MaxHours - 1; }
		}
		protected override int GetInitialValue(DateTime value) {
			return GetHours(value);
		}
		protected override SeniorFormat CurrentFormat {
			get { return SeniorFormat.Hours; }
		}
	}
	/// <summary>
	/// This is the minutes element. The minutes bound applies only when both the days and the hours
	/// equal the bound's.
	/// </summary>
	public class TimeSpanMaskFormatElement_Min : TimeSpanNumericRangeFormatElementEditable {
		public TimeSpanMaskFormatElement_Min(string mask, DateTimeFormatInfo dateTimeFormatInfo, RepositoryItemTimeSpanEdit properties)
			: base(mask, dateTimeFormatInfo, properties) {
		}
		protected override bool CanLimitedTop(TimeSpan currentValue) {
			if(!Properties.MaxValue.HasValue)
				return false;
			bool exceed = true;
			exceed &= Properties.MaxValue.Value.Days == currentValue.Days;
			exceed &= Properties.MaxValue.Value.Hours == currentValue.Hours;
			return exceed;
		}
		protected override bool CanLimitedBottom(TimeSpan currentValue) {
			if(!Properties.MinValue.HasValue)
				return false;
			bool exceed = true;
			exceed &= Properties.MinValue.Value.Days == currentValue.Days;
			exceed &= Properties.MinValue.Value.Hours == currentValue.Hours;
			return exceed;
		}
		protected override double MinValueCoreAsSenior {
			get { return MinValueCore.TotalMinutes; }
		}
		protected override int MinValueCoreAsJunior {
			get { return MinValueCore.Minutes; }
		}
		protected override double MaxValueCoreAsSenior {
			get { return MaxValueCore.TotalMinutes; }
		}
		protected override int MaxValueCoreAsJunior {
			get { return MaxValueCore.Minutes; }
		}
		protected override int MinValueNotLimiter {
			get { return Properties.MinMinutes; }
		}
		protected override int MaxValueNotLimiter {
			get { return Properties.MaxMinutes - 1; }
		}
		protected override int GetInitialValue(DateTime value) {
			return GetMinutes(value);
		}
		protected override SeniorFormat CurrentFormat {
			get { return SeniorFormat.Minutes; }
		}
	}
}
