/*
 * Clamps date values into a range and converts a boxed DateTime or DateOnly into either type,
 * falling back to a given default.
 */
using System;
namespace DevExpress.XtraEditors.Helpers {
    public sealed class DateTimeHelper {
        DateTimeHelper() { }
        /// <summary>
        /// Takes the calendar day from source and the time of day from target, down to
        /// milliseconds.
        /// </summary>
        static DateTime AssignDatePart(DateTime target, DateTime source) {
            return new DateTime(source.Year, source.Month, source.Day, target.Hour, target.Minute, target.Second, target.Millisecond);
        }
        /// <summary>
        /// First the day is moved into range with the time of day kept, then the whole value is
        /// clamped. Take minValue at 12:00 on some day and a value two days earlier. At 15:00 the
        /// value becomes that day at 15:00. At 10:00 it becomes that day at 10:00 and is then
        /// raised to minValue. A maxValue of DateTime.MinValue means no upper bound.
        /// </summary>
        public static DateTime FitDateTime(DateTime value, DateTime minValue, DateTime maxValue) {
            if(value.Date < minValue.Date) value = AssignDatePart(value, minValue);
            if(maxValue != DateTime.MinValue && value.Date > maxValue.Date) value = AssignDatePart(value, maxValue);
            if(value < minValue) value = minValue;
            if(maxValue != DateTime.MinValue && value > maxValue) value = maxValue;
            return value;
        }
        public static DateOnly FitDateTime(DateOnly value, DateOnly minValue, DateOnly maxValue) {
            if (value < minValue) return minValue;
            if (value > maxValue) return maxValue;
            return value;
        }
        /// <summary>
        /// A DateOnly becomes midnight of its day; null or any other type gives defaultValue.
        /// </summary>
        public static DateTime ToDateTime(object dateObject, DateTime defaultValue) {
            var result = defaultValue;
            if (dateObject is DateTime) {
                result = (DateTime)dateObject;
            }
            if (dateObject is DateOnly) {
                result = ((DateOnly)dateObject).ToDateTime(TimeOnly.MinValue);
            }
            return result;
        }
        public static DateOnly ToDateOnly(object dateObject, DateOnly defaultValue) {
            var result = defaultValue;
            if (dateObject is DateTime) {
                // The time of day is dropped.
                result = DateOnly.FromDateTime((DateTime)dateObject);
            }
            if (dateObject is DateOnly) {
                result = (DateOnly)dateObject;
            }
            return result;
        }
    }
}
