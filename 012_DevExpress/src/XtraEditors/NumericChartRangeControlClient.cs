using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Linq;
using System.Security.Permissions;
using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Serializing;
using DevExpress.Sparkline.Core;
namespace DevExpress.XtraEditors {
    /// <summary>
    /// Provides options specific to a <see cref="NumericChartRangeControlClient"/> object.
    /// </summary>
    [ToolboxBitmap(typeof(ToolboxIcons.ToolboxIconsRootNS), "NumericChartRangeControlClient.bmp")]
    [DevExpress.Utils.ToolboxTabName("DX.24.1: Common Controls")]
    [DXToolboxItem(DXToolboxItemKind.Free)]
    [Description("Renders numeric data as a chart within RangeControl's viewport.")]
    public class NumericChartRangeControlClient : ChartRangeControlClientBase {
        /// <summary>
        /// Provides access to the grid options of the numeric chart range control client.
        /// </summary>
        [DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.NumericChartRangeControlClient.GridOptions"), Description("Provides access to the grid options of the numeric chart range control client."), DXCategory("Options"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Content)]
        public new NumericChartRangeControlClientGridOptions GridOptions { get { return (NumericChartRangeControlClientGridOptions)base.GridOptions; } }
        /// <summary>
        /// Provides access to the range settings of the numeric chart range control client.
        /// </summary>
        [DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.NumericChartRangeControlClient.Range"), Description("Provides access to the range settings of the numeric chart range control client."), DXCategory("Behavior"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Content)]
        public new NumericChartRangeControlClientRange Range { get { return (NumericChartRangeControlClientRange)base.Range; } }
        /// <summary>
        /// Initializes a new instance of the <see cref="NumericChartRangeControlClient"/> class.
        /// </summary>
        public NumericChartRangeControlClient()
            : base(SparklineScaleType.Linear, new NumericChartRangeControlClientGridOptions(), new NumericChartRangeControlClientRange()) {
        }
        #region ChartRangeControlClient
        /// <summary>
        /// Converts a value.
        /// </summary>
        /// <param name="value">An <see cref="Object"/> to be converted.</param>
        /// <returns>A converted value.</returns>
        protected override double ValidateValue(object value) {
            return Convert.ToDouble(value);
        }
        /// <summary>
        /// Returns a value of the native type.
        /// </summary>
        /// <param name="value">A converted value.</param>
        /// <returns>An <see cref="Object"/> representing a value of the native type.</returns>
        protected override Object NativeValue(double value) {
            // Values that fail the validity check fall back to 0.0, so callers always receive a
            // double.
            return SparklineMathUtils.IsValidDouble(value) ? value : 0.0;
        }
        /// <summary>
        /// Fakes data to preview.
        /// </summary>
        /// <returns>A collection of values to be displayed.</returns>
        protected internal override List<Object> CreateFakeData() {
            double min, step;
            // With an automatic range there are no bounds to fit, so the points start at 0 and are
            // spaced one grid step apart. They span 0 to 9 × GridSpacing.
            if(Range.Auto) {
                step = GridOptions.GridSpacing;
                min = 0.0;
            }
            else {
                min = Range.Min;
                // Ten points (j = 0..9) cover nine intervals, so dividing by 9 puts the last point
                // exactly on Max. For example, Min 0 and Max 90 give a step of 10 and arguments 0,
                // 10, …, 90.
                step = (Range.Max - Range.Min) / 9.0;
            }
            // The capacity matches the 3 series × 10 points added below.
            List<Object> data = new List<Object>(30);
            NonCryptographicRandom random = NonCryptographicRandom.System;
            // Builds three series named "0", "1" and "2". All three share the same ten arguments,
            // and each value is random within [-0.5, 0.5).
            for(int i = 0; i < 3; i++) {
                for(int j = 0; j < 10; j++) {
                    data.Add(new ChartRangeControlClientBase.FakeDataPoint<double>(i.ToString(), min + j * step, random.NextDouble() - 0.5));
                }
            }
            return data;
        }
        #endregion
    }
    /// <summary>Provides view settings for numerical chart.</summary>
    /// <remarks>Numerical chart allows you to render a data collection as a bar chart. The chart consists of a series of numerical bars where each of them represents a single data object. </remarks>
    public class BarChartRangeControlClientView : ChartRangeControlClientView {
        const int defaultBarDistance = 10;
        /// <summary>
        /// Gets the assigned view object.
        /// </summary>
        new internal DevExpress.Sparkline.BarSparklineView SparklineView { get { return (DevExpress.Sparkline.BarSparklineView)base.SparklineView; } }
        /// <summary>
        /// Gets or sets the distance between chart bars.
        /// </summary>
        [DefaultValue(defaultBarDistance), XtraSerializableProperty()]
        [DXDisplayName(typeof(DevExpress.Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.BarChartRangeControlClientView.BarDistance"), Description("")]
        public int BarDistance { get { return SparklineView.BarDistance; } set { if(SparklineView.BarDistance != value) { SparklineView.BarDistance = value; RaiseChanged(); } } }
        /// <summary>
        /// Initializes a new instance of the <see cref="BarChartRangeControlClientView"/> class.
        /// </summary>
        public BarChartRangeControlClientView() : this(new DevExpress.Sparkline.BarSparklineView()) { }
        /// <summary>
        /// Initializes a new instance of the <see cref="BarChartRangeControlClientView"/> class with the specified view.
        /// </summary>
        /// <param name="view">A <see cref="SparklineView"/> object used to initialize the <see cref="ChartRangeControlClientView.SparklineView"/> property.</param>
        protected BarChartRangeControlClientView(DevExpress.Sparkline.BarSparklineView view)
            : base(view) {
            DevExpress.Sparkline.BarSparklineView sparklineView = SparklineView;
            // This matches the DefaultValue attribute on BarDistance. A freshly built view then
            // does not serialize the distance as changed.
            sparklineView.BarDistance = defaultBarDistance;
        }
        protected override ChartRangeControlClientView CreateInstance() {
            // The clone starts with the default bar distance. Assign then copies the source's
            // distance over it.
            return new BarChartRangeControlClientView();
        }
        protected override void Assign(ChartRangeControlClientView clone) {
            base.Assign(clone);
            // The cast relies on the clone coming from CreateInstance, which always returns this
            // type.
            BarChartRangeControlClientView temp = (BarChartRangeControlClientView)clone;
            temp.BarDistance = BarDistance;
        }
    }
}
