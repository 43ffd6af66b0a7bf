/*
 * Turns a time span edit value and a brace-delimited display format such as "{hh}:{mm}" into text.
 * GetDisplayText first converts the value with ObjectToTimeSpan, then calls Replace repeatedly to
 * swap each brace group for a per-unit placeholder string. It then substitutes each placeholder
 * with that unit's number, zero-padded to the count of the unit's letter. The largest unit present
 * in the format shows its floored total, and smaller units show only their component.
 * GetSeniorFormat ranks units from days down to milliseconds, and FitTimeSpan clamps a value into
 * optional bounds.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Mask {
	static internal class TimeSpanParser {
		/// <summary>
		/// Random GUID strings serve as placeholders, which are unlikely to collide with literal
		/// text in the format; they are fixed once per process.
		/// </summary>
		internal static string dId = Guid.NewGuid().ToString();
		internal static string hId = Guid.NewGuid().ToString();
		internal static string mId = Guid.NewGuid().ToString();
		internal static string sId = Guid.NewGuid().ToString();
		internal static string fId = Guid.NewGuid().ToString();
		internal static List<string> delimiterFormat = new List<string>() { "{", "}" };
		public static string GetDisplayText(object editValue, string format, Repository.RepositoryItemTimeSpanEdit properties) {
			TimeSpan? ts = ObjectToTimeSpan(editValue, properties);
			// An empty string is returned when conversion yields no value or the properties
			// consider the edit value null.
			if(ts == null || properties.IsNullValue(editValue)) return String.Empty;
			TimeSpan val = ts.Value;
			string result = format;
			// Each Replace call removes at least one brace group, so the loop ends once no brace
			// remains, unless Replace throws on a malformed format.
			while(result.Any(x => delimiterFormat.Contains(x.ToString()))) {
				result = Replace(result);
			}
			// Odd-indexed pieces of the split are the texts inside braces. For example,
			// "{hh}:{mm}" becomes "hhmm", so Hours is the senior unit.
			var seniorFormat = GetSeniorFormat(string.Concat(format.Split(new char[] { '{', '}' }).Where((x, i) => i % 2 == 1)));
			// For 1 day 2:03 with "{hh}:{mm}", hours are senior, so floor(TotalHours) gives 26 and
			// the result is "26:03"; a days placeholder would be absent and not substituted.
			result = result.Replace(dId, FormatValue(format, SeniorFormat.Days, seniorFormat == SeniorFormat.Days ? Math.Floor(val.TotalDays) : val.Days));
			result = result.Replace(hId, FormatValue(format, SeniorFormat.Hours, seniorFormat == SeniorFormat.Hours ? Math.Floor(val.TotalHours) : val.Hours));
			result = result.Replace(mId, FormatValue(format, SeniorFormat.Minutes, seniorFormat == SeniorFormat.Minutes ? Math.Floor(val.TotalMinutes) : val.Minutes));
			result = result.Replace(sId, FormatValue(format, SeniorFormat.Seconds, seniorFormat == SeniorFormat.Seconds ? Math.Floor(val.TotalSeconds) : val.Seconds));
			result = result.Replace(fId, FormatValue(format, SeniorFormat.Milliseconds, seniorFormat == SeniorFormat.Milliseconds ? Math.Floor(val.TotalMilliseconds) : val.Milliseconds));
			return result;
		}
		static string FormatValue(string format, SeniorFormat current, double value) {
			return string.Format(CalcFormat(format, current), value);
		}
		static string CalcFormat(string format, SeniorFormat current) {
			var sb = "{0:";
			if(current == SeniorFormat.Days)
				return CalcFormatCore(sb, CalcDigitCount(format, 'd'));
			if(current == SeniorFormat.Hours)
				return CalcFormatCore(sb, CalcDigitCount(format.Replace('H', 'h'), 'h'));
			if(current == SeniorFormat.Minutes)
				return CalcFormatCore(sb, CalcDigitCount(format, 'm'));
			if(current == SeniorFormat.Seconds)
				return CalcFormatCore(sb, CalcDigitCount(format, 's'));
			if(current == SeniorFormat.Milliseconds)
				return CalcFormatCore(sb, CalcDigitCount(format, 'f'));
			return string.Empty;
		}
		/// <summary>
		/// Counts the letter inside the first brace group that contains it and returns 0 if no
		/// group does. For example, "{hhh}" gives 3 for 'h'.
		/// </summary>
		static int CalcDigitCount(string format, char c) {
			string[] res = format.Split(new char[] { '{', '}' }); //split the result into different values.
			for(int i = 1; i < res.Length; i+=2) {
				if(res[i].Contains(c))
					return res[i].Count(x => x == c);
			}
			return 0;
		}
		/// <summary>
		/// Appends one zero per digit, so p = 2 turns "{0:" into "{0:00}", which pads 5 to "05".
		/// </summary>
		static string CalcFormatCore(string format, int p) {
			for(int i = 0; i < p; i++) {
				format += "0";
			}
			return format += "}";
		}
		/// <summary>
		/// Because iStart moves on every '{' until a '}' is found, the group taken is the innermost
		/// one before the first '}'. Every identical occurrence of that group is replaced at once.
		/// </summary>
		static string Replace(string text) {
			int iStart = -1;
			int iEnd = -1;
			for(int i = 0; i < text.Length; i++) {
				if(delimiterFormat[0] == text[i].ToString())
					iStart = i;
				if(delimiterFormat[1] == text[i].ToString())
					iEnd = i;
				if(iStart != -1 && iEnd != -1)
					break;
			}
			// A '}' that appears before any '{' makes the span negative.
			if(iEnd - iStart < 0)
				throw new Exception("Bad display format");
			string rep = text.Substring(iStart, iEnd - iStart + 1);
			switch(GetSeniorFormat(rep)) {
				case SeniorFormat.Days:
					text = text.Replace(rep, dId);
					break;
				case SeniorFormat.Hours:
					text = text.Replace(rep, hId);
					break;
				case SeniorFormat.Minutes:
					text = text.Replace(rep, mId);
					break;
				case SeniorFormat.Seconds:
					text = text.Replace(rep, sId);
					break;
				case SeniorFormat.Milliseconds:
					text = text.Replace(rep, fId);
					break;
				// A brace group with none of the unit letters d, h, H, m, s or f is rejected.
				case SeniorFormat.None:
					throw new Exception("Bad display format");
			}
			return text;
		}
		/// <summary>
		/// null, DBNull and unparsable strings map to the editor's NullTimeSpan. A DateTime becomes
		/// a span of its full tick count, and any other type becomes TimeSpan.Zero.
		/// </summary>
		public static TimeSpan? ObjectToTimeSpan(object val, RepositoryItemTimeSpanEdit properties) {
			if(val == null || val is DBNull) return properties.NullTimeSpan;
			if(val is TimeSpan) return (TimeSpan)val;
			if(val is DateTime) return new TimeSpan(((DateTime)val).Ticks);
			if(val is string) {
				TimeSpan res;
				if(!TimeSpan.TryParse((string)val, out res))
					return properties.NullTimeSpan;
				return res;
			}
			return TimeSpan.Zero;
		}
		/// <summary>
		/// The checks run from largest to smallest unit, so the largest letter present wins; for
		/// example, "mmss" gives Minutes.
		/// </summary>
		public static SeniorFormat GetSeniorFormat(string format) {
			if(format.Contains("d")) return SeniorFormat.Days;
			if(format.Contains("h") || format.Contains("H")) return SeniorFormat.Hours;
			if(format.Contains("m")) return SeniorFormat.Minutes;
			if(format.Contains("s")) return SeniorFormat.Seconds;
			if(format.Contains("f")) return SeniorFormat.Milliseconds;
			return SeniorFormat.None;
		}
		/// <summary>
		/// Missing bounds are ignored, and the minimum is applied before the maximum, so if min
		/// exceeds max the result is max.
		/// </summary>
		public static TimeSpan FitTimeSpan(TimeSpan value, TimeSpan? minValue, TimeSpan? maxValue) {
			if(minValue.HasValue && value < minValue) value = minValue.Value;
			if(maxValue.HasValue && value > maxValue) value = maxValue.Value;
			return value;
		}
	}
}
