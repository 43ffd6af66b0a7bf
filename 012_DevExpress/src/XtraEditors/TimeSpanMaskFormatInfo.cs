/*
 * Turns a time-span mask into a list of format elements and renders values through them.
 * ExpandFormat first maps single-letter standard formats to the culture's patterns. The parser
 * then walks the expanded string, taking each run of one repeated character as a group. From each
 * group it builds day, hour, minute, second or fraction editors, fixed non-editable parts, or
 * literals from quoted, escaped or unknown characters. Square brackets toggle a flag that marks
 * the editable elements built inside them as Unstable. Format joins element output over an index
 * range.
 */
using System.Collections.Generic;
using System;
using DevExpress.Data.Mask.Internal;
using System.Globalization;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    public class TimeSpanMaskFormatInfo : DateTimeMaskFormatInfo {
        public TimeSpanMaskFormatInfo(RepositoryItemTimeSpanEdit properties, string mask, DateTimeFormatInfo dateTimeFormatInfo)
            : base(DateTimeMaskValueKind.TimeSpan, mask, dateTimeFormatInfo, properties) {
        }
        protected override IList<DateTimeMaskFormatElement> ParseFormatStringCore(DateTimeMaskValueKind maskValueKind, string mask, DateTimeFormatInfo dateTimeFormatInfo, object parameter) {
            string format = ExpandFormat(mask, dateTimeFormatInfo);
            string tail = format;
            // Set by '[' and cleared by ']', so editable elements built between the brackets get
            // Unstable = true; with the "T" standard format this covers the leading day element.
            bool unstable = false;
            // When the parameter is not a RepositoryItemTimeSpanEdit this is null, and the null is
            // passed to every editable element.
            var timeSpanProperties = parameter as RepositoryItemTimeSpanEdit;
            List<DateTimeMaskFormatElement> result = new List<DateTimeMaskFormatElement>();
            // Shared with the month element, which receives the same context, and updated after
            // month and year groups.
            DateTimeMaskFormatGlobalContext context = new DateTimeMaskFormatGlobalContext();
            while(tail.Length > 0) {
                // The length of the run of tail[0]; for example, a tail of "hh:mm" gives 2. Cases
                // below may shorten or replace it before the tail advances.
                int groupLen = GetGroupLength(tail);
                DateTimeMaskFormatElement element = null;
                switch(tail[0]) {
                    case 'd':
                        // Editable elements take their pattern from GetMaskFormatElement over the
                        // raw mask, not from this group; for a mask "hh:mm" the hour element gets
                        // "HH".
                        element = new TimeSpanMaskFormatElement_d(GetMaskFormatElement(mask,'d'), dateTimeFormatInfo, timeSpanProperties) {
                            Unstable = unstable
                        };
                        break;
                    case 'F':
                    case 'f':
                        // Fraction runs longer than 7 are cut to 7 and the rest forms the next
                        // group. Runs of 4 to 7 become fixed text, and only runs of 1 to 3 become
                        // an editable element.
                        if(groupLen > 7)
                            groupLen = 7;
                        if(groupLen > 3)
                            element = new DateTimeMaskFormatElementNonEditable(tail.Substring(0, groupLen), dateTimeFormatInfo, DateTimePart.Time);
                        else element = new TimeSpanMaskFormatElement_f(GetMaskFormatElement(mask, 'f'), dateTimeFormatInfo, timeSpanProperties) {
                            Unstable = unstable
                        };
                        break;
                    case 'g':
                        element = new DateTimeMaskFormatElementNonEditable(tail.Substring(0, groupLen), dateTimeFormatInfo, DateTimePart.Date);
                        break;
                    case 'H':
                    case 'h':
                        element = new TimeSpanMaskFormatElement_H24(GetMaskFormatElement(mask,'H'), dateTimeFormatInfo, timeSpanProperties) {
                            Unstable = unstable
                        };
                        break;
                    case 'm':
                        element = new TimeSpanMaskFormatElement_Min(GetMaskFormatElement(mask, 'm'), dateTimeFormatInfo, timeSpanProperties) {
                            Unstable = unstable
                        };
                        break;
                    // Month runs are capped at four characters, and the shared context is told
                    // that a month has been seen.
                    case 'M':
                        if(groupLen > 4)
                            groupLen = 4;
                        element = new DateTimeMaskFormatElement_Month(tail.Substring(0, groupLen), dateTimeFormatInfo, context);
                        context.Value.MonthProcessed = true;
                        break;
                    case 's':
                        element = new TimeSpanMaskFormatElement_s(GetMaskFormatElement(mask, 's'), dateTimeFormatInfo, timeSpanProperties) {
                            Unstable = unstable
                        };
                        break;
                    case 't':
                        element = new DateTimeMaskFormatElement_AmPm(tail.Substring(0, groupLen), dateTimeFormatInfo);
                        break;
                    case 'y':
                        element = new DateTimeMaskFormatElement_Year(tail.Substring(0, groupLen), dateTimeFormatInfo);
                        context.Value.YearProcessed = true;
                        break;
                    case 'z':
                        element = new DateTimeMaskFormatElementNonEditable(tail.Substring(0, groupLen), dateTimeFormatInfo, DateTimePart.None);
                        break;
                    // Separators always consume exactly one character, even when repeated.
                    case ':':
                        groupLen = 1;
                        element = new DateTimeMaskFormatElementNonEditable(tail.Substring(0, 1), dateTimeFormatInfo, DateTimePart.Time);
                        break;
                    case '/':
                        groupLen = 1;
                        element = new DateTimeMaskFormatElementNonEditable(tail.Substring(0, 1), dateTimeFormatInfo, DateTimePart.Date);
                        break;
                    case '\"':
                    case '\'':
                        {
                            // Escaped backslashes and escaped quote marks are swapped for
                            // two-character placeholders of the same length, so index positions
                            // still match tail while the search skips them.
                            string maskWithoutEscaping = tail.Replace(@"\\", @"--").Replace(@"\" + tail[0].ToString(), @"--");
                            // Searches from index 1 so the opening quote is not found again;
                            // IndexOf gives -1 when no closing quote exists, which the next check
                            // rejects.
                            int quoteEnd = maskWithoutEscaping.IndexOf(tail[0], 1);
                            if(quoteEnd <= 0)
                                throw new ArgumentException(string.Format("Incorrect mask ({0}): closing quote expected", format));
                            string quotedString = tail.Substring(0, quoteEnd + 1);
                            // Formatting the quoted section, quotes included, through
                            // DateTime.ToString resolves its quoting and escapes. For example, a
                            // tail "'h'mm" gives quoted "'h'", literal text "h" and a group length
                            // of 3.
                            string literalText = new DateTime().ToString(quotedString, dateTimeFormatInfo);
                            element = new DateTimeMaskFormatElementLiteral(literalText, dateTimeFormatInfo);
                            groupLen = quoteEnd + 1;
                        }
                        break;
                    case '\\':
                        // A backslash makes the next character a literal and consumes both; a
                        // backslash at the very end of the mask throws.
                        if(tail.Length >= 2) {
                            element = new DateTimeMaskFormatElementLiteral(tail.Substring(1, 1), dateTimeFormatInfo);
                            groupLen = 2;
                        } else throw new ArgumentException(string.Format("Incorrect mask ({0}): character expected after '\\'", format));
                        break;
                    // Brackets add no element, and a run such as "[[" is consumed as one group.
                    case '[':
                        unstable = true;
                        break;
                    case ']':
                        unstable = false;
                        break;
                    // Every other character, including uppercase D, Y and S, becomes a
                    // one-character literal, so a run like ".." gives two separate literals.
                    default:
                        groupLen = 1;
                        element = new DateTimeMaskFormatElementLiteral(tail.Substring(0, 1), dateTimeFormatInfo);
                        break;
                }
                if(element != null)
                    result.Add(element);
                tail = tail.Substring(groupLen);
            }
            return result;
        }
        /// <summary>
        /// Null or empty formats become "G". A single letter maps to a culture pattern, and an
        /// unlisted letter is returned unchanged. For "T" with invariant culture's "HH:mm:ss" the
        /// result is "[d.]HH:mm:ss", and a two-character "%x" becomes just "x" without further
        /// expansion.
        /// </summary>
        static string ExpandFormat(string format, DateTimeFormatInfo info) {
            if(format == null || format.Length == 0)
                format = "G";
            if(format.Length == 1) {
                switch(format[0]) {
                    case 'd': return info.ShortDatePattern;
                    case 'D': return info.LongDatePattern;
                    case 't': return info.ShortTimePattern;
                    case 'T': return "[d.]" + info.LongTimePattern;
                    case 'f': return info.LongDatePattern + " " + info.ShortTimePattern;
                    case 'F': return info.FullDateTimePattern;
                    case 'g': return info.ShortDatePattern + " " + info.ShortTimePattern;
                    case 'G': return info.ShortDatePattern + " " + info.LongTimePattern;
                    case 'M':
                    case 'm': return info.MonthDayPattern;
                    case 'R':
                    case 'r': return info.RFC1123Pattern;
                    case 's': return info.SortableDateTimePattern;
                    case 'u': return info.UniversalSortableDateTimePattern;
                    case 'Y':
                    case 'y': return info.YearMonthPattern;
                }
            } else if(format.Length == 2 && format[0] == '%')
                format = format.Substring(1);
            return format;
        }
        /// <summary>
        /// Expects a non-empty string; for example, "mm:ss" gives 2, and a string made of one
        /// repeated character gives its full length.
        /// </summary>
        static int GetGroupLength(string mask) {
            for(int i = 1; i < mask.Length; i++)
                if(mask[i] != mask[0])
                    return i;
            return mask.Length;
        }
        /// <summary>
        /// Counts every occurrence of the letter across the whole mask, ignoring case, and writes
        /// it in the requested case, so "h:mm:hh" with 'H' gives "HHH". Without any occurrence it
        /// falls back to GetDefaultFormat.
        /// </summary>
        protected virtual string GetMaskFormatElement(string mask, char format) {
            string elementMask = string.Empty;
            for(int i = 0; i < mask.Length; i++)
                if(char.ToLower(mask[i]) == char.ToLower(format)) elementMask += format;
            if(string.IsNullOrEmpty(elementMask)) return GetDefaultFormat(format);
            else return elementMask;
        }
        /// <summary>
        /// Fallback patterns for the editable letters; any other letter gets an empty pattern.
        /// </summary>
        string GetDefaultFormat(char format) {
            if(format == 'd') return "d";
            if(format == 'H') return "HH";
            if(format == 'm') return "mm";
            if(format == 's') return "ss";
            if(format == 'f') return "ff";
            return string.Empty;
        }
        public string Format(DateTimeMaskValueEnvelope formatted) {
            // With no elements, Count - 1 is -1, the loop never runs and the result is empty.
            return Format(formatted, 0, Count - 1);
        }
        public string Format(DateTimeMaskValueEnvelope formatted, int startFormatIndex, int endFormatIndex) {
            string result = string.Empty;
            for(int i = startFormatIndex; i <= endFormatIndex; i++)
                if(startFormatIndex != 0 || this[i].Editable || !string.IsNullOrEmpty(result))
                    result += this[i].Format(formatted);
            return result;
        }
    }
}
