/*
 * Supplies the milliseconds field of a time span mask by filling in the millisecond-specific
 * members of the base numeric range element. CanLimitedTop and CanLimitedBottom report whether the
 * current value equals the configured MaxValue or MinValue in every field above milliseconds. The
 * Senior getters express a bound as a whole count of milliseconds, and the Junior getters give
 * only its 0–999 millisecond component. The NotLimiter getters take the range from the editor
 * properties, and the initial value comes from the millisecond part of a DateTime.
 */
using System;
using System.Globalization;

namespace DevExpress.XtraEditors.Mask {
	public class TimeSpanMaskFormatElement_f : TimeSpanNumericRangeFormatElementEditable {
		public TimeSpanMaskFormatElement_f(string mask, DateTimeFormatInfo dateTimeFormatInfo, Repository.RepositoryItemTimeSpanEdit properties) : 
			base(mask, dateTimeFormatInfo, properties) {
		}
		/// <summary>
		/// Returns false when no MaxValue is set; otherwise true only if days, hours, minutes and
		/// seconds all match, with milliseconds ignored. For example, max 1.02:03:04.500 with
		/// current 1.02:03:04.100 gives true, and with current 1.02:03:05 gives false.
		/// </summary>
		protected override bool CanLimitedTop(TimeSpan currentValue) {
			if(!Properties.MaxValue.HasValue)
				return false;
			bool retValue = true;
			retValue &= Properties.MaxValue.GetValueOrDefault().Days == currentValue.Days;
			retValue &= Properties.MaxValue.GetValueOrDefault().Hours == currentValue.Hours;
			retValue &= Properties.MaxValue.GetValueOrDefault().Minutes == currentValue.Minutes;
			retValue &= Properties.MaxValue.GetValueOrDefault().Seconds == currentValue.Seconds;
			return retValue;
		}
		protected override bool CanLimitedBottom(TimeSpan currentValue) {
			if(!Properties.MinValue.HasValue)
				return false;
			bool retValue = true;
			retValue &= Properties.MinValue.GetValueOrDefault().Days == currentValue.Days;
			retValue &= Properties.MinValue.GetValueOrDefault().Hours == currentValue.Hours;
			retValue &= Properties.MinValue.GetValueOrDefault().Minutes == currentValue.Minutes;
			retValue &= Properties.MinValue.GetValueOrDefault().Seconds == currentValue.Seconds;
			return retValue;
		}
		/// <summary>
		/// Senior is the whole span in milliseconds, while Junior is just the component. For
		/// example, 00:00:01.250 gives 1250 and 250.
		/// </summary>
		protected override double MinValueCoreAsSenior { get { return MinValueCore.TotalMilliseconds; } }
		protected override int MinValueCoreAsJunior { get { return MinValueCore.Milliseconds; } }
		protected override double MaxValueCoreAsSenior { get { return MaxValueCore.TotalMilliseconds; } }
		protected override int MaxValueCoreAsJunior { get { return MaxValueCore.Milliseconds; } }
		protected override int MinValueNotLimiter { get { return Properties.MinMilliseconds; } }
		/// <summary>
		/// One is subtracted, so MaxMilliseconds acts as an exclusive upper end for the field.
		/// </summary>
		protected override int MaxValueNotLimiter { get { return Properties.MaxMilliseconds - 1; } }
		protected override int GetInitialValue(DateTime value) {
			return GetMilliseconds(value);
		}
		protected override SeniorFormat CurrentFormat { get { return SeniorFormat.Milliseconds; } }
	}
}
