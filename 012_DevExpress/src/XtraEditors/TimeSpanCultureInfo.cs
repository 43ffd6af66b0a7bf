/*
 * Supplies the unit words for time-span text. Each long-form literal type picks a singular or
 * plural localized string from the active localizer by testing its value. Each short form returns
 * one fixed localized string whatever the value, and any other type throws. The constructors only
 * pass culture arguments to the base; the parameterless one uses the current culture's name.
 */
using System;
using System.Globalization;
using DevExpress.Data.Mask;
using DevExpress.XtraEditors.Controls;
namespace DevExpress.XtraEditors {
    public class TimeSpanCultureInfo : TimeSpanCultureInfoBase {
        public TimeSpanCultureInfo() : base(CultureInfo.CurrentCulture.Name) { }
        public TimeSpanCultureInfo(string name) : base(name) { }
        public TimeSpanCultureInfo(string name, bool useUserOverride) : base(name, useUserOverride) { }
        public TimeSpanCultureInfo(int culture) : base(culture) { }
        public TimeSpanCultureInfo(int culture, bool useUserOverride) : base(culture, useUserOverride) { }
        #region implementaton
        /// <summary>
        /// The value matters only for the long forms; for example, DaysString with 1 or -1 gives
        /// the singular day string, and with 0 or 2 gives the plural one.
        /// </summary>
        public override string GetStringLiteral(TimeSpanStringLiteralType type, long value) {
            switch(type) {
                case TimeSpanStringLiteralType.DaysString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanDaysPlural : StringId.TimeSpanDaysSingular);
                case TimeSpanStringLiteralType.DaysShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanDaysShort);
                case TimeSpanStringLiteralType.HoursString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanHoursPlural : StringId.TimeSpanHoursSingular);
                case TimeSpanStringLiteralType.HoursShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanHoursShort);
                case TimeSpanStringLiteralType.MinutesString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanMinutesPlural : StringId.TimeSpanMinutesSingular);
                case TimeSpanStringLiteralType.MinutesShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanMinutesShort);
                case TimeSpanStringLiteralType.SecondsString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanSecondsPlural : StringId.TimeSpanSecondsSingular);
                case TimeSpanStringLiteralType.SecondsShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanSecondsShort);
                case TimeSpanStringLiteralType.FractionalSecondsString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanFractionalSecondsPlural : StringId.TimeSpanFractionalSecondsSingular);
                case TimeSpanStringLiteralType.FractionalSecondsShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanFractionalSecondsShort);
                case TimeSpanStringLiteralType.MillisecondsString:
                    return Localizer.Active.GetLocalizedString(IsPlural(value) ? StringId.TimeSpanMillisecondsPlural : StringId.TimeSpanMillisecondsSingular);
                case TimeSpanStringLiteralType.MillisecondsShortString:
                    return Localizer.Active.GetLocalizedString(StringId.TimeSpanMillisecondsShort);
                default:
                    // A literal type not listed above raises ArgumentOutOfRangeException naming
                    // the type parameter and carrying its value.
                    throw new ArgumentOutOfRangeException("type", type, null);
            }
        }
        /// <summary>
        /// Any value whose magnitude is not exactly one counts as plural, zero included; Math.Abs
        /// throws OverflowException for long.MinValue.
        /// </summary>
        protected virtual bool IsPlural(long value) {
            return Math.Abs(value) != 1;
        }
        #endregion
    }
}
