/*
 * Supplies the seconds field of a time span mask by filling in the seconds-specific members of the
 * base numeric range element. The limit checks compare days, hours and minutes with the configured
 * bound and leave seconds free. Bounds are given as total seconds (Senior) or as the 0–59 seconds
 * component (Junior). The default range comes from MinSeconds and from MaxSeconds minus one.
 */
using System;
using System.Globalization;

namespace DevExpress.XtraEditors.Mask {
	public class TimeSpanMaskFormatElement_s : TimeSpanNumericRangeFormatElementEditable {
		public TimeSpanMaskFormatElement_s(string mask, DateTimeFormatInfo dateTimeFormatInfo, Repository.RepositoryItemTimeSpanEdit properties) : 
			base(mask, dateTimeFormatInfo, properties) {
		}
		/// <summary>
		/// Returns false without a MaxValue; otherwise true only when days, hours and minutes equal
		/// the maximum's. For example, max 00:05:30 with current 00:05:10 gives true, because
		/// seconds are not compared.
		/// </summary>
		protected override bool CanLimitedTop(TimeSpan currentValue) {
			if(!Properties.MaxValue.HasValue)
				return false;
			bool retValue = true;
			retValue &= Properties.MaxValue.GetValueOrDefault().Days == currentValue.Days;
			retValue &= Properties.MaxValue.GetValueOrDefault().Hours == currentValue.Hours;
			retValue &= Properties.MaxValue.GetValueOrDefault().Minutes == currentValue.Minutes;
			return retValue;
		}
		protected override bool CanLimitedBottom(TimeSpan currentValue) {
			if(!Properties.MinValue.HasValue)
				return false;
			bool retValue = true;
			retValue &= Properties.MinValue.GetValueOrDefault().Days == currentValue.Days;
			retValue &= Properties.MinValue.GetValueOrDefault().Hours == currentValue.Hours;
			retValue &= Properties.MinValue.GetValueOrDefault().Minutes == currentValue.Minutes;
			return retValue;
		}
		/// <summary>
		/// TotalSeconds keeps the fraction, so 00:01:05.5 gives a Senior of 65.5 and a Junior of 5.
		/// </summary>
		protected override double MinValueCoreAsSenior { get { return MinValueCore.TotalSeconds; } }
		protected override int MinValueCoreAsJunior { get { return MinValueCore.Seconds; } }
		protected override double MaxValueCoreAsSenior { get { return MaxValueCore.TotalSeconds; } }
		protected override int MaxValueCoreAsJunior { get { return MaxValueCore.Seconds; } }
		protected override int MinValueNotLimiter { get { return Properties.MinSeconds; } }
		/// <summary>
		/// MaxSeconds is treated as exclusive by subtracting one.
		/// </summary>
		protected override int MaxValueNotLimiter { get { return Properties.MaxSeconds - 1; } }
		protected override int GetInitialValue(DateTime value) {
			return GetSeconds(value);
		}
		protected override SeniorFormat CurrentFormat { get { return SeniorFormat.Seconds; } }
	}
}
