/*
 * Stores a chart range client's bounds as TimeSpan values. The public Min and Max setters ignore
 * an equal value; otherwise they update the field and call MinMaxChanged. MinInternal and
 * MaxInternal give the base class untyped access to the same fields. ValidateCore rejects a min
 * above max.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.ComponentModel;
    using DevExpress.Utils;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Helpers;
    using DevExpress.XtraEditors.ViewInfo;
    public class TimeSpanChartRangeControlClientRange : ChartRangeControlClientRange {
        TimeSpan min, max;
        protected override object MinInternal {
            get { return min; }
            // The unboxing cast throws when the value is not a boxed TimeSpan. This setter changes
            // the field without calling MinMaxChanged.
            set { min = (TimeSpan)value; }
        }
        protected override object MaxInternal {
            get { return max; }
            set { max = (TimeSpan)value; }
        }
        [DevExpress.Utils.Serializing.XtraSerializableProperty, Description("Gets or sets the start bound of a time-span chart client range."),
        DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanClientRange.Min")]
        public TimeSpan Min {
            get { return min; }
            set {
                // Assigning the current value returns early, so no change notification is raised.
                if(min == value) return;
                min = value;
                MinMaxChanged();
            }
        }

        [DevExpress.Utils.Serializing.XtraSerializableProperty, Description("Gets or sets the end bound of a time-span chart client range."),
        DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanClientRange.Max")]
        public TimeSpan Max {
            get { return max; }
            set {
                if(max == value) return;
                max = value;
                MinMaxChanged();
            }
        }
        /// <summary>
        /// Both bounds are serialized only when ShouldSerializeAuto allows it.
        /// </summary>
        bool ShouldSerializeMin() { return ShouldSerializeAuto(); }
        bool ShouldSerializeMax() { return ShouldSerializeAuto(); }
        protected override void ValidateCore() {
            // Equal bounds pass validation. Min 00:05 with Max 00:02 throws an ArgumentException
            // carrying the active localizer's message.
            if(min > max) throw new ArgumentException(Localizer.Active.GetLocalizedString(StringId.ChartRangeControlClientRangeValidationMsg));
        }
    }
}
