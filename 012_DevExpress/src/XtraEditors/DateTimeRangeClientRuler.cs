/*
 * Holds the settings of one date ruler and turns dates into label text. Every setter ignores an
 * unchanged value and otherwise calls OnChanged, which tells the owning DateTimeRangeControlClient
 * when one is attached. GetLabelText picks a scale, which is fixed by Type or, with
 * AllowAdaptiveTicks, coarsened at day, week, month or year boundaries. It formats the date with
 * that scale's format string and then passes the text through Owner.RaiseCustomLabelText, whose
 * handlers may replace it. A smaller label font is cached and discarded whenever AppearanceLabel
 * changes.
 */
using System;
using System.Globalization;
using DevExpress.Utils;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    public class DateTimeRangeClientRuler {
        /// <summary>
        /// This class never resolves Default; the value is returned as set.
        /// </summary>
        private DefaultBoolean drawTicks = DefaultBoolean.Default;
        private int tickSize = 16;
        private DateTimeRangeClientMeasureType type;
        private int measureScale;
        /// <summary>
        /// Margin and LabelPadding both start from this value, and their ShouldSerialize methods
        /// compare against it, so only values other than 2 on every side are written out.
        /// </summary>
        static readonly Padding defaultPadding = new Padding(2);
        Padding margin = defaultPadding;
        Padding labelPadding = defaultPadding;
        private bool showAsContent;
        /// <summary>
        /// Empty means no explicit color, and ShouldSerializeLineColor keeps it out of designer
        /// output until one is set.
        /// </summary>
        Color lineColor = Color.Empty;
        Alignment labelAlignment;
        private DateTimeRangeClientLabelVerticalAlignment labelVerticalAlignment;
        private bool drawGridLines;
        private int lineThickness = 1;
        /// <summary>
        /// Created on first read of AppearanceLabel, so its Changed handler is attached once.
        /// </summary>
        private AppearanceObject labelAppearance;
        private int minGridDelta = 50;
        private string formatStringHour;
        private string formatStringDay;
        private string formatStringWeek;
        private string formatStringMonth;
        private string formatStringYear;
        private string formatString;
        private bool allowAdaptiveTicks;
        /// <summary>
        /// Cache behind SmallLabelFont. This ruler creates it and disposes it in
        /// OnAppearanceChanged.
        /// </summary>
        private System.Drawing.Font smallLabelFont;
        private DefaultBoolean drawSeparator = DefaultBoolean.Default;
        private int horizontalIndent = 3;
        private bool mainRuler = false;
        /// <summary>
        /// Null while the ruler is detached. OnChanged and GetShowInContentArea check for that, but
        /// GetLabelText needs it set.
        /// </summary>
        protected internal DateTimeRangeControlClient Owner { get; set;  }

        /// <summary>
        /// Starts at a one-day scale with FormatString left null. The year format quotes the
        /// backtick so it prints literally: a January date in a year ending in 24 prints as Jan`24
        /// under an English culture.
        /// </summary>
        public DateTimeRangeClientRuler() {
            type = DateTimeRangeClientMeasureType.Day;
            measureScale = 1;
            formatStringHour = "hh";
            formatStringDay = "dd";
            formatStringWeek = "dd";
            formatStringMonth = "MMM";
            formatStringYear = "MMM'`'yy";
        }
        /// <summary>
        /// The single notification point for all setters and for appearance changes; with no owner
        /// a change goes unreported.
        /// </summary>
        protected virtual void OnChanged() {
            if(Owner != null)
                Owner.OnPropertiesChanged();
        }
        [DefaultValue(false), DXCategory("Behavior")]
        public bool ShowInContentArea {
            get { return showAsContent; }
            set {
                // Returning early on an equal value keeps repeated assignments from refreshing the
                // owner; every setter below does the same.
                if(ShowInContentArea == value) return;
                showAsContent = value;
                OnChanged();
            }
        }
        /// <summary>
        /// The ruler's own flag takes effect only when the owner also allows rulers in the content
        /// area; without an owner the flag is returned as is.
        /// </summary>
        protected internal bool GetShowInContentArea() { 
            if(Owner != null)
                return Owner.AllowRulerInContentArea && ShowInContentArea;
            return ShowInContentArea;
        }
        [DefaultValue(DefaultBoolean.Default), DXCategory("Behavior")]
        public DefaultBoolean DrawTicks {
            get { return drawTicks; }
            set {
                if(DrawTicks == value) return;
                drawTicks = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Default resolves to Far, and explicit values pass through unchanged.
        /// </summary>
        protected internal Alignment GetLabelAlignment() {
            if(LabelAlignment != Alignment.Default) return LabelAlignment;
            return Alignment.Far;
        }
        [DefaultValue(Alignment.Default), DXCategory("Layout")]
        public Alignment LabelAlignment {
            get { return labelAlignment; }
            set {
                if(LabelAlignment == value) return;
                labelAlignment = value;
                OnChanged();
            }
        }
        [DefaultValue(DateTimeRangeClientLabelVerticalAlignment.Default), DXCategory("Layout")]
        public DateTimeRangeClientLabelVerticalAlignment LabelVerticalAlignment {
            get { return labelVerticalAlignment; }
            set {
                if(LabelVerticalAlignment == value) return;
                labelVerticalAlignment = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Default resolves to Bottom.
        /// </summary>
        protected internal DateTimeRangeClientLabelVerticalAlignment GetLabelVerticalAlignment() {
            if(LabelVerticalAlignment != DateTimeRangeClientLabelVerticalAlignment.Default)
                return LabelVerticalAlignment;
            return DateTimeRangeClientLabelVerticalAlignment.Bottom;
        }
        [DefaultValue(16), DXCategory("Layout")]
        public int TickSize {
            get { return tickSize; }
            set {
                if(TickSize == value) return;
                tickSize = value;
                OnChanged();
            }
        }
        [DefaultValue(DateTimeRangeClientMeasureType.Day), DXCategory("Behavior")]
        public DateTimeRangeClientMeasureType Type {
            get { return type; }
            set {
                if(Type == value) return;
                type = value;
                OnChanged();
            }
        }
        [DefaultValue(1), DXCategory("Layout")]
        public int MeasureScale {
            get { return measureScale; }
            set {
                if(MeasureScale == value) return;
                measureScale = value;
                OnChanged();
            }
        }
        /// <summary>
        /// The designer finds these by name: Margin is serialized only when it differs from 2 on
        /// some side, and Reset restores that value.
        /// </summary>
        bool ShouldSerializeMargin() { return Margin != defaultPadding; }
        void ResetMargin() { this.Margin = defaultPadding; }
        [DXCategory("Layout")]
        public Padding Margin {
            get { return margin; }
            set {
                if(Margin == value) return;
                margin = value;
                OnChanged();
            }
        }
        bool ShouldSerializeLabelPadding() { return LabelPadding != defaultPadding; }
        void ResetLabelPadding() { this.LabelPadding = defaultPadding; }
        [DXCategory("Layout")]
        public Padding LabelPadding {
            get { return labelPadding; }
            set {
                if(LabelPadding == value) return;
                labelPadding = value;
                OnChanged();
            }
        }
        [DefaultValue(false), DXCategory("Behavior")]
        public bool DrawGridLines {
            get {
                return drawGridLines;
            }
            set {
                if(DrawGridLines == value) return;
                drawGridLines = value;
                OnChanged();
            }
        }
        bool ShouldSerializeLineColor() { return !LineColor.IsEmpty; }
        [DXCategory("Appearance")]
        public Color LineColor {
            get { return lineColor; }
            set {
                if(LineColor == value) return;
                lineColor = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Both designer hooks go through AppearanceLabel, so they create the appearance object if
        /// it does not exist yet.
        /// </summary>
        void ResetAppearanceLabel() {
            AppearanceLabel.Reset();
        }
        bool ShouldSerializeAppearanceLabel() {
            return AppearanceLabel.ShouldSerialize();
        }
        [DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public AppearanceObject AppearanceLabel {
            get {
                if(labelAppearance == null) {
                    labelAppearance = new AppearanceObject();
                    // Any change to the label appearance then drops the cached small font and
                    // notifies the owner.
                    labelAppearance.Changed += OnAppearanceChanged;

                }
                return labelAppearance;
            }
        }
        /// <summary>
        /// The cached font was built from the old label font, so it is disposed and cleared here,
        /// and SmallLabelFont rebuilds it on the next read.
        /// </summary>
        protected virtual void OnAppearanceChanged(object sender, EventArgs e) {
            if(smallLabelFont != null)
                smallLabelFont.Dispose();
            smallLabelFont = null;
            OnChanged();
        }
        [DefaultValue(1), DXCategory("Layout")]
        public int LineThickness {
            get { return lineThickness; }
            set {
                if(LineThickness == value) return;
                lineThickness = value;
                OnChanged();
            }
        }
        [DefaultValue(50), DXCategory("Layout")]
        public int MinGridDelta {
            get { return minGridDelta; }
            set {
                if(MinGridDelta == value) return;
                minGridDelta = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Overload for callers that do not need the chosen scale; temp's starting value is
        /// overwritten by the out parameter.
        /// </summary>
        protected internal virtual string GetLabelText(DateTime date, DateTimeFormatInfo info, Nullable<DateTime> prevArg) {
            DateTimeRangeClientMeasureType temp = DateTimeRangeClientMeasureType.Hour;
            return GetLabelText(date, info, prevArg, out temp);
        }
        [DefaultValue(null), DXCategory("Format")]
        public string FormatString {
            get { return formatString; }
            set {
                if(FormatString == value) return;
                formatString = value;
                OnChanged();
            }
        }
        [DefaultValue(false), DXCategory("Behavior")]
        public bool AllowAdaptiveTicks {
            get { return allowAdaptiveTicks; }
            set {
                if(AllowAdaptiveTicks == value) return;
                allowAdaptiveTicks = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Formatting uses the current culture through date.ToString, while info only steers scale
        /// detection. With Type Day and adaptive ticks off, a date on the 5th gives "05" from "dd".
        /// The owner's handlers then see that text and may replace it, and whatever args.Text holds
        /// afterwards is returned.
        /// </summary>
        protected internal string GetLabelText(DateTime date, DateTimeFormatInfo info, Nullable<DateTime> prevArg, out DateTimeRangeClientMeasureType actualScaleType) {
            // Stays empty for any scale the switch does not match.
            string rv = String.Empty;
            actualScaleType = GetCurrentMeasureScaleType(date, info, prevArg, Type);
            switch(actualScaleType) {
                case DateTimeRangeClientMeasureType.Year:
                    rv = date.ToString(FormatStringYear);
                    break;
                case DateTimeRangeClientMeasureType.Week:
                    rv = date.ToString(FormatStringWeek);
                    break;
                case DateTimeRangeClientMeasureType.Month:
                    rv = date.ToString(FormatStringMonth);
                    break;
                case DateTimeRangeClientMeasureType.Day:
                    rv = date.ToString(FormatStringDay);
                    break;
                case DateTimeRangeClientMeasureType.Hour:
                    rv = date.ToString(FormatStringHour);
                    break;
            }
            LabelTextEventArgs args = new LabelTextEventArgs { Ruler = this, Value = date, Text = rv, PrevValue = prevArg};
            Owner.RaiseCustomLabelText(args);
            return args.Text;
        }
        /// <summary>
        /// Only keeps or coarsens the scale and never refines it. Each check applies only when the
        /// configured scale is at or below its threshold in the enum's order, and later checks
        /// overwrite earlier ones, so the coarsest matching boundary wins.
        /// </summary>
        protected DateTimeRangeClientMeasureType GetCurrentMeasureScaleType(DateTime date, System.Globalization.DateTimeFormatInfo info, Nullable<DateTime> prevArg, DateTimeRangeClientMeasureType currentScaleType) {
            if(!AllowAdaptiveTicks)
                return currentScaleType;
            DateTimeRangeClientMeasureType actualScaleType = currentScaleType;
            // For the first tick, boundaries are judged from the date alone. The checks are
            // independent: with Type Hour, a 15:00 tick on the first of March skips the Day check
            // but still ends as Month. A midnight tick on the first of January ends as Year.
            if(!prevArg.HasValue) {
                if(date.Hour == 0 && currentScaleType <= DateTimeRangeClientMeasureType.Hour)
                    actualScaleType = DateTimeRangeClientMeasureType.Day;
                if(date.DayOfWeek == info.FirstDayOfWeek && currentScaleType <= DateTimeRangeClientMeasureType.Day)
                    actualScaleType = DateTimeRangeClientMeasureType.Week;
                if(date.Day == 1 && currentScaleType <= DateTimeRangeClientMeasureType.Week)
                    actualScaleType = DateTimeRangeClientMeasureType.Month;
                if(date.Month == 1 && currentScaleType <= DateTimeRangeClientMeasureType.Month)
                    actualScaleType = DateTimeRangeClientMeasureType.Year;
            } else {
                // Otherwise a boundary counts when the unit changed since the previous tick. With
                // Type Day, moving from week 9 to week 10 in one month gives Week, while crossing
                // into a new month gives Month.
                DateTime prev = prevArg.Value;
                if(date.Day != prev.Day && currentScaleType <= DateTimeRangeClientMeasureType.Hour)
                    actualScaleType = DateTimeRangeClientMeasureType.Day;
                if(GetWeekOfYear(info, date) != GetWeekOfYear(info, prev) && currentScaleType <= DateTimeRangeClientMeasureType.Day)
                    actualScaleType = DateTimeRangeClientMeasureType.Week;
                if(date.Month != prev.Month && currentScaleType <= DateTimeRangeClientMeasureType.Week)
                    actualScaleType = DateTimeRangeClientMeasureType.Month;
                if(date.Year != prev.Year && currentScaleType <= DateTimeRangeClientMeasureType.Month)
                    actualScaleType = DateTimeRangeClientMeasureType.Year;
            }
            return actualScaleType;
        }
        /// <summary>
        /// The week number uses the current culture's calendar, with the week rule and first day of
        /// the week taken from info.
        /// </summary>
        protected int GetWeekOfYear(DateTimeFormatInfo info, DateTime date) {
            CultureInfo usCulture = CultureInfo.CurrentCulture;
            int weekNumber = usCulture.Calendar.GetWeekOfYear(date, info.CalendarWeekRule, info.FirstDayOfWeek);
            return weekNumber;
        }
        [DefaultValue("hh"), DXCategory("Format")]
        public string FormatStringHour {
            get { return formatStringHour; }
            set {
                if(FormatStringHour == value) return;
                formatStringHour = value;
                OnChanged();
            }
        }
        [DefaultValue("dd"), DXCategory("Format")]
        public string FormatStringDay {
            get { return formatStringDay; }
            set {
                if(FormatStringDay == value) return;
                formatStringDay = value;
                OnChanged();
            }
        }
        [DefaultValue("dd"), DXCategory("Format")]
        public string FormatStringWeek {
            get { return formatStringWeek; }
            set {
                if(FormatStringWeek == value) return;
                formatStringWeek = value;
                OnChanged();
            }
        }
        [DefaultValue("MMM"), DXCategory("Format")]
        public string FormatStringMonth {
            get { return formatStringMonth; }
            set {
                if(FormatStringMonth == value) return;
                formatStringMonth = value;
                OnChanged();
            }
        }
        [DefaultValue("MMM'`'yy"), DXCategory("Format")]
        public string FormatStringYear {
            get { return formatStringYear; }
            set {
                if(FormatStringYear == value) return;
                formatStringYear = value;
                OnChanged();
            }
        }
        /// <summary>
        /// Built on demand from the label font's family at its size minus 2, so a size of 9 yields
        /// 7. The style is not carried over, and a label size of 2 or less makes the Font
        /// constructor throw.
        /// </summary>
        protected internal System.Drawing.Font SmallLabelFont {
            get {
                if(smallLabelFont == null)
                    smallLabelFont = new System.Drawing.Font(AppearanceLabel.Font.FontFamily, AppearanceLabel.Font.Size - 2);
                return smallLabelFont;
            }
        }
        [DefaultValue(DefaultBoolean.Default), DXCategory("Behavior")]
        public DefaultBoolean DrawSeparator {
            get { return drawSeparator; }
            set {
                if(DrawSeparator == value) return;
                drawSeparator = value;
                OnChanged();
            }
        }
        [DefaultValue(3), DXCategory("Layout")]
        public int HorizontalIndent {
            get { return horizontalIndent; }
            set {
                if(HorizontalIndent == value) return;
                horizontalIndent = value;
                OnChanged();
            }
        }
        [DXCategory("Behavior"), DefaultValue(false)]
        public bool MainRuler {
            get { return mainRuler; }
            set {
                if (MainRuler == value) return;
                mainRuler = value;
                OnChanged();
            }
        }
    }
}
