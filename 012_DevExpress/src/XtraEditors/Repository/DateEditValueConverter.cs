/*
 * Turns an edit value into a DateTime or DateOnly through the owner's parse and format hooks. Each
 * conversion parses through the owner and normalizes the result with ConvertToObject. If that
 * gives no date, it falls back in turn to the owner's format result, its NullDate, and finally the
 * type's MinValue.
 */
using System;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Repository {
	public class DateEditValueConverter {
		readonly IDateTimeOwner Owner;
		public DateEditValueConverter(IDateTimeOwner owner) {
			Owner = owner;
		}
		public System.DateTime ConvertToDateTime(object value) {
			object obj = ConvertToObject(Owner.DoParseEditValue(value));
			if(obj is System.DateTime) return (DateTime)obj;
			// A DateOnly is widened to that day at 00:00:00.
			if(obj is System.DateOnly) return ((DateOnly)obj).ToDateTime(TimeOnly.MinValue);
			ConvertEditValueEventArgs args = Owner.DoFormatEditValue(obj);
			if(args.Value is System.DateTime) return (DateTime)args.Value;
			if(Owner.NullDate is System.DateTime) return (DateTime)Owner.NullDate;
			return System.DateTime.MinValue;
		}
		public System.DateOnly ConvertToDateOnly(object value) {
			object obj = ConvertToObject(Owner.DoParseEditValue(value));
			if(obj is System.DateOnly) return (DateOnly)obj;
			if(obj is System.DateTime) return DateOnly.FromDateTime((DateTime)obj);
			ConvertEditValueEventArgs args = Owner.DoFormatEditValue(obj);
			if(args.Value is System.DateOnly) return (DateOnly)args.Value;
			if(Owner.NullDate is System.DateOnly) return (DateOnly)Owner.NullDate;
			return System.DateOnly.MinValue;
		}
		protected internal virtual object ConvertToObject(ConvertEditValueEventArgs args) {
			object value = args.Value;
			// A handled parse result is returned unchanged, skipping every normalization step
			// below.
			if(args.Handled) return value;
			if(value == null || value == System.DBNull.Value) return null;
			// A value equal to the owner's NullDate counts as empty, so it becomes null.
			if(value.Equals(Owner.NullDate)) return null;
			if(value is string && ((string)value).Length == 0) return null;
			if(value is System.DateTime) return value;
			if(value is System.DateOnly) return value;
			try {
				System.DateTime d;
				// Any other type is parsed from its string form. Text that cannot be parsed gives
				// null, and the callers then use their fallbacks.
				if(System.DateTime.TryParse(value.ToString(), out d))
					return d;
				return null;
			} catch { return null; }
		}
	}
}
