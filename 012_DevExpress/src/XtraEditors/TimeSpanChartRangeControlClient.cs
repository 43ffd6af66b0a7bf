/*
 * Provides a range control client that charts TimeSpan data, holding every value internally as a
 * double count of milliseconds and converting to TimeSpan only where values enter or leave. The
 * grid options decide where gridlines, labels and snap points fall. In Auto mode the grid mapping
 * picks a unit from a fixed ascending ladder, running from 10 milliseconds to one day, and
 * remembers it; the snap unit and PushAutoUnitToProperties later read that remembered unit.
 * Otherwise the alignment and spacing properties are used directly. FloorValue and CeilValue turn
 * milliseconds into grid indices, and GetGridValue turns an index back into milliseconds.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Linq;
    using System.Xml.Serialization;
    using DevExpress.Sparkline.Core;
    using DevExpress.ChartRangeControlClient.Core;
    using DevExpress.Data.Utils;
    using DevExpress.Utils;
    using DevExpress.Utils.Serializing;
    using TimeSpanMeasureUnit = DevExpress.Sparkline.Core.TimeSpanMeasureUnit;

    public sealed class TimeSpanChartRangeControlClientGridOptions : ChartRangeControlClientGridOptions {
        /// <summary>
        /// Formats axis labels whose argument is a TimeSpan. The instance is handed out through
        /// LabelFormatProviderInternal.
        /// </summary>
        class TimeSpanLabelFormatter : System.IFormatProvider, System.ICustomFormatter {
            readonly TimeSpanChartRangeControlClientGridOptions gridOptions;
            public TimeSpanLabelFormatter(TimeSpanChartRangeControlClientGridOptions gridOptions) {
                this.gridOptions = gridOptions;
            }
            /// <summary>
            /// Returns itself only when asked for an ICustomFormatter, so the formatting machinery
            /// routes each argument to Format below.
            /// </summary>
            object System.IFormatProvider.GetFormat(Type formatType) {
                if(formatType == typeof(System.ICustomFormatter))
                    return this;
                return null;
            }
            string System.ICustomFormatter.Format(string format, object arg, System.IFormatProvider formatProvider) {
                // Declines, by returning null, any call that did not come through this provider.
                if(!Equals(formatProvider)) return null;
                // A blank format falls back to the general short "g" pattern, such as 1:02:03. The
                // cast throws if the argument is not a TimeSpan.
                if(string.IsNullOrWhiteSpace(format))
                    return string.Format("{0:g}", ((TimeSpan)arg));
                try {
                    // The call passes no provider, so the inner format cannot route back into this
                    // formatter. A format string that throws falls through to the plain ToString
                    // text.
                    return string.Format("{0:" + format + "}", arg);
                } catch {
                    return string.Format("{0}", arg);
                }
            }
        }

        /// <summary>
        /// Pairs a TimeSpan measure unit with a spacing, meaning how many of that unit make one
        /// grid step. The base receives the unit's size from SizeOfMeasureUnit.
        /// </summary>
        class AlignmentUnit : GridUnit {
            readonly TimeSpanMeasureUnit measureUnit;
            public TimeSpanMeasureUnit MeasureUnit {
                get { return measureUnit; }
            }

            public AlignmentUnit(TimeSpanMeasureUnit measureUnit, double spacing)
                : base(SparklineDateTimeUtils.SizeOfMeasureUnit(measureUnit), spacing) {
                this.measureUnit = measureUnit;
            }
        }

        class UnitSelector : UnitSelectorBase {
            /// <summary>
            /// Builds the ladder from the finest step to the coarsest. Milliseconds double from 10
            /// to 640, then come seconds, minutes and hours at rounded multiples, and the list ends
            /// at one day. SelectGridUnit reads neighbouring entries by index, so the list must
            /// stay in ascending order.
            /// </summary>
            protected override List<GridUnit> GetUnits() {
                var result = new List<GridUnit>();
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 10) );
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 20) );
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 40) );
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 80) );
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 160));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 320));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Millisecond, 640) );

                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 1));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 2));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 5));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 10));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 20));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Second, 40));

                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 1));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 2));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 5));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 10));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 20));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Minute, 40));

                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Hour, 1));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Hour, 2));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Hour, 3));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Hour, 6));
                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Hour, 12));

                result.Add(new AlignmentUnit(TimeSpanMeasureUnit.Day, 1));
                return result;
            }
        }
        /// <summary>
        /// Maps between millisecond values and grid indices for the chart core. It also records the
        /// last unit it auto-selected.
        /// </summary>
        class TimeSpanGridMapping : IChartCoreClientGridMapping {
            readonly TimeSpanChartRangeControlClientGridOptions gridOptions;
            AlignmentUnit currentUnit;

            /// <summary>
            /// Reports the auto-selected unit only while Auto is on and a unit has been chosen.
            /// Otherwise it casts GridAlignment across enums by numeric value, so the two enums
            /// must keep matching values.
            /// </summary>
            public TimeSpanMeasureUnit CurrentAlignment {
                get {
                    return currentUnit != null && gridOptions.Auto ? currentUnit.MeasureUnit : (TimeSpanMeasureUnit)gridOptions.GridAlignment;
                } 
            }

            public AlignmentUnit CurrentUnit {
                get { return currentUnit; }
            }

            public TimeSpanGridMapping(TimeSpanChartRangeControlClientGridOptions gridOptions) {
                this.gridOptions = gridOptions;
            }

            #region IChartCoreClientGridMapping
            double IChartCoreClientGridMapping.CeilValue(GridUnit unit, double value) {
                return RoundValue(unit, value, true);
            }
            double IChartCoreClientGridMapping.FloorValue(GridUnit unit, double value) {
                return RoundValue(unit, value, false);
            }
            /// <summary>
            /// Converts a grid index back to milliseconds by adding index times spacing units to
            /// zero, rounded to a whole number of units. For example, index 3 of a 5-second unit
            /// gives 15 seconds, or 15000 ms.
            /// </summary>
            double IChartCoreClientGridMapping.GetGridValue(GridUnit unit, double index) {
                var alignmentUnit = (AlignmentUnit)unit;
                return SparklineDateTimeUtils.Add(
					new TimeSpan(), alignmentUnit.MeasureUnit, 
                    (int)Math.Round(index * unit.Spacing)).TotalMilliseconds;
            }
            /// <summary>
            /// Requested sizes below 1 are clamped to 1 before the ladder lookup.
            /// </summary>
            GridUnit IChartCoreClientGridMapping.SelectGridUnit(double unit) {
                if(unit < 1)
                    unit = 1;
                var unitSelector = gridOptions.unitSelector;
                var index = unitSelector.SelectUnit(unit);
                var resUnit = (AlignmentUnit)unitSelector.GetUnit(index);
                var bottomStep = resUnit.Step;
                var topUnit = (AlignmentUnit)unitSelector.GetUnit(index + 1);
                var topStep = topUnit.Step;
                var stepRange = topStep - bottomStep;
                // When the chosen entry and the next one have equal steps, a unit is built on the
                // chosen entry's measure, with the spacing set to the requested size divided by
                // its Unit and rounded up. For example, a request of 250 with a Unit of 100 gives
                // a spacing of 3.
                if(stepRange == 0) {
                    resUnit = new AlignmentUnit(resUnit.MeasureUnit, Math.Ceiling(unit / resUnit.Unit ));
                } else {
                    // Gives the fractional position of the request between the two neighbouring
                    // steps. At halfway or beyond, the coarser unit wins: with steps 10 and 20 and
                    // a request of 16, the fraction is 0.6, so the top unit is chosen.
                    var coef = (unit - bottomStep) / stepRange;
                    if(coef >= 0.5) {
                        resUnit = topUnit;
                    }
                }
                // Remembering the choice lets CoreSnapUnit and PushAutoUnitToProperties reuse it.
                currentUnit = resUnit;
                return resUnit;
            }
            #endregion
            
            /// <summary>
            /// Returns a grid index, not milliseconds, so its result pairs with GetGridValue.
            /// </summary>
            double RoundValue(DevExpress.ChartRangeControlClient.Core.GridUnit unit, double value, bool ceil){
                var alignmentUnit = (AlignmentUnit)unit;
                var measureUnit = alignmentUnit.MeasureUnit;
                var spacing = unit.Spacing;

                var date = TimeSpan.FromMilliseconds(value);
                var diff = SparklineDateTimeUtils.Difference(new TimeSpan(), date, measureUnit);
                var floor = SparklineDateTimeUtils.Floor(date, measureUnit);
                // Rounding up applies only when the value is not already on a unit boundary, so
                // exact boundaries are not pushed one step further.
                ceil &= floor < date;
                // Snaps the unit count down to a multiple of the spacing, and clamps negative
                // values to 0. Tracing 12300 ms with a 5-second unit: about 12.3 seconds becomes
                // 10, and a ceiling adds 5, giving 15. The results are then index 2 for floor and
                // index 3 for ceiling.
                var double0 = Math.Max(0, Math.Floor(diff / spacing) * spacing);
                var double1 = SparklineDateTimeUtils.Add(new TimeSpan(), measureUnit, (int)Math.Round(double0 + (ceil ? spacing : 0)));
                return Math.Round(SparklineDateTimeUtils.Difference(new TimeSpan(), double1, measureUnit) / spacing);
            }

            /// <summary>
            /// Clears the remembered unit so CurrentAlignment and CoreSnapUnit fall back to the
            /// explicit properties.
            /// </summary>
            public void CleanOnDisableAuto() {
                currentUnit = null;
            }
        }

        const RangeControlTimeSpanGridAlignment 
            DefaultGridAlignment = RangeControlTimeSpanGridAlignment.Millisecond,
            DefaultSnapAlignment = RangeControlTimeSpanGridAlignment.Millisecond;

        RangeControlTimeSpanGridAlignment gridAlignment, snapAlignment;
        TimeSpanLabelFormatter labelFormatter;
        UnitSelector unitSelector;
        TimeSpanGridMapping gridMapping;

        /// <summary>
        /// Builds a fresh unit from the current properties on each read.
        /// </summary>
        protected override GridUnit CoreGridUnit {
            get { return new AlignmentUnit((TimeSpanMeasureUnit)GridAlignment, GridSpacing); }
        }
        /// <summary>
        /// While Auto is on and a unit has been picked, snapping follows the automatic grid unit
        /// instead of the snap properties.
        /// </summary>
        protected override GridUnit CoreSnapUnit {
            get {
                return Auto && gridMapping.CurrentUnit != null ?
                    gridMapping.CurrentUnit : new AlignmentUnit((TimeSpanMeasureUnit)SnapAlignment, SnapSpacing);
            }
        }
        protected override double PixelPerUnit {
            get { return 250; }
        }
        protected override IChartCoreClientGridMapping GridMapping {
            get { return gridMapping; }
        }
        protected override IFormatProvider LabelFormatProviderInternal {
            get { return labelFormatter; }
        }

        [DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanChartRangeControlClientGridOptions.GridAlignment")]
        [Description("Gets or sets the time-span measurement unit to which the chart’s gridlines and labels should be aligned.")]
        [XtraSerializableProperty]
        public RangeControlTimeSpanGridAlignment GridAlignment {
            // While Auto is on, any assignment switches Auto off and raises Changed, even for an
            // unchanged value. With Auto off, Changed is raised only on a real change.
            get { return gridAlignment; }
            set {
                if(Auto) {
                    DisableAuto();
                    gridAlignment = value;
                    RaiseChanged();
                } else {
                    if(gridAlignment != value) {
                        gridAlignment = value;
                        RaiseChanged();
                    }
                }
            }
        }
        [DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanChartRangeControlClientGridOptions.SnapAlignment")]
        [Description("Specifies the measurement unit to which selection thumbs of the range control are snapped.")]
        [XtraSerializableProperty]
        public RangeControlTimeSpanGridAlignment SnapAlignment {
            // Follows the same Auto rule as GridAlignment.
            get { return snapAlignment; }
            set {
                if(Auto) {
                    DisableAuto();
                    snapAlignment = value;
                    RaiseChanged();
                } else {
                    if(snapAlignment != value) {
                        snapAlignment = value;
                        RaiseChanged();
                    }
                }
            }
        }

        /// <summary>
        /// The grid mapping reads unitSelector only when a unit is selected, so creating the
        /// selector after the mapping is harmless here.
        /// </summary>
        public TimeSpanChartRangeControlClientGridOptions() {
            labelFormatter = new TimeSpanLabelFormatter(this);
            gridMapping = new TimeSpanGridMapping(this);
            unitSelector = new UnitSelector();
        }

        /// <summary>
        /// Alignment is written out only when ShouldSerializeAuto allows it and the value differs
        /// from the millisecond default.
        /// </summary>
        bool ShouldSerializeGridAlignment() {
            return ShouldSerializeAuto() && gridAlignment != DefaultGridAlignment;
        }
        bool ShouldSerializeSnapAlignment() {
            return ShouldSerializeAuto() && snapAlignment != DefaultSnapAlignment;
        }
        /// <summary>
        /// Resets through the property setter, so Changed is raised and, if Auto is on, Auto is
        /// disabled.
        /// </summary>
        void ResetGridAlignment() {
            GridAlignment = DefaultGridAlignment;
        }
        void ResetSnapAlignment() {
            SnapAlignment = DefaultSnapAlignment;
        }

        /// <summary>
        /// Copies the last auto-selected unit into the explicit properties, with snap set equal to
        /// grid. If no unit was ever picked, the millisecond defaults with spacing 1 are used
        /// instead. The remembered unit is cleared afterwards.
        /// </summary>
        protected override void PushAutoUnitToProperties() {
            var unit = gridMapping.CurrentUnit;
            if(unit != null) {
                GridAlignment = (RangeControlTimeSpanGridAlignment)unit.MeasureUnit;
                SnapAlignment = GridAlignment;
                GridSpacing = unit.Spacing;
                SnapSpacing = GridSpacing;
            } else {
                GridAlignment = DefaultGridAlignment;
                SnapAlignment = DefaultSnapAlignment;
                GridSpacing = 1;
                SnapSpacing = 1;
            }
            gridMapping.CleanOnDisableAuto();
        }
        /// <summary>
        /// A null or empty format is accepted. Any other format is tried on TimeSpan.Zero, and it
        /// is rejected if formatting throws.
        /// </summary>
        protected override bool ValidateLabelFormat(string format) {
            if(!string.IsNullOrEmpty(format)) {
                var dummy = TimeSpan.Zero;
                try {
                    dummy.ToString(format);
                } catch { 
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Grid values are milliseconds, so they convert straight to TimeSpan.
        /// </summary>
        protected internal override object GetNativeGridValue(double value) {
            return TimeSpan.FromMilliseconds(value);
        }
    }

    [ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "TimeSpanChartRangeControlClient.bmp")]
    [ToolboxTabName("DX.24.1: Common Controls")]
    [DXToolboxItem(DXToolboxItemKind.Free)]
    [Description("Renders time-span data as a chart within RangeControl's viewport.")]
    public class TimeSpanChartRangeControlClient : ChartRangeControlClientBase {
        [DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanChartRangeControlClient.GridOptions")]
        [Description("Provides access to the grid options of the time-span chart range control client.")]
        [DXCategory("Options")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [XtraSerializableProperty(XtraSerializationVisibility.Content)]
        public new TimeSpanChartRangeControlClientGridOptions GridOptions {
            // Casts the options instance that this class's constructor hands to the base.
            get { return (TimeSpanChartRangeControlClientGridOptions)base.GridOptions; }
        }

        [DXDisplayName(typeof(ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.TimeSpanChartRangeControlClient.Range")]
        [Description("Provides access to the range settings of the time-span chart range control client.")]
        [DXCategory("Behavior")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [XtraSerializableProperty(XtraSerializationVisibility.Content)]
        public new TimeSpanChartRangeControlClientRange Range {
            get { return (TimeSpanChartRangeControlClientRange)base.Range; }
        }

        public TimeSpanChartRangeControlClient()
            : base(SparklineScaleType.TimeSpan, 
                new TimeSpanChartRangeControlClientGridOptions(), new TimeSpanChartRangeControlClientRange()) {
        }

        protected override double ValidateValue(object value) {
            return value is TimeSpan ? 
                ((TimeSpan)value).TotalMilliseconds : Convert.ToDouble(value);
        }
        protected override bool IsValidType(Type type) {
            return base.IsValidType(type) || type == typeof (System.TimeSpan);
        }
        /// <summary>
        /// Values that IsValidDouble rejects become TimeSpan.Zero rather than being passed to
        /// FromMilliseconds.
        /// </summary>
        protected override object NativeValue(double value) {
            return SparklineMathUtils.IsValidDouble(value) ? TimeSpan.FromMilliseconds(value) : TimeSpan.Zero;
        }
        /// <summary>
        /// Produces three series, named "0", "1" and "2", of ten points each, with random values in
        /// [-0.5, 0.5). The random values differ on every call.
        /// </summary>
        protected internal override List<object> CreateFakeData() {
            double delta;
            TimeSpan start;
            if(Range.Auto) {
                start = TimeSpan.Zero;
                // An automatic range starts at zero, with one grid step, the unit size times
                // spacing, between points.
                delta = SparklineDateTimeUtils.SizeOfMeasureUnit((TimeSpanMeasureUnit)GridOptions.GridAlignment) * GridOptions.GridSpacing;
            } else {
                start = Range.Min;
                // With a fixed range, dividing by 9 makes the ten points span it end to end. For
                // example, a range from 0 to 90 s gives points every 10 s, from 0 to 90 s.
                delta = (Range.Max - Range.Min).TotalMilliseconds / 9;
            }
            var rnd = NonCryptographicRandom.System;
            var result = new List<object>(30);
            for(int i = 0; i < 3; i++) {
                for(int j = 0; j < 10; j++) {
                    var argument = SparklineDateTimeUtils.Add(start, TimeSpanMeasureUnit.Millisecond, (int)Math.Round(j * delta));
                    result.Add(new FakeDataPoint<TimeSpan>(i.ToString(), argument, rnd.NextDouble() - .5d));
                }
            }
            return result;
        }
    }
}
