/*
 * Maps DateTime values onto the range control's normalized 0..1 scale by linear interpolation of
 * ticks between Minimum and Maximum, and paints date-time rulers made of tick lines and labels.
 * CalculateRulers lays the rulers out into two lists: content-area rulers stacked around the
 * vertical centre of the content, and footer rulers stacked from the ruler bounds.
 * DrawContentCore, DrawRulerCore and DrawSelectionCore then walk those lists, so CalculateRulers
 * (run from CalculateSelectionBoundsCore) must have filled them first; they are null until then.
 * For each ruler a pass snaps the visible start to an hour, day, week, month or year boundary and
 * steps by a whole number of units. DrawLabelCore places each tick and label, skipping crowded
 * ones through state kept on the per-ruler draw-info object, and lets CustomDrawLabel handlers
 * replace the label drawing.
 */
using DevExpress.Data.Mask.Internal;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Design;
using DevExpress.Utils.Editors;
using DevExpress.Utils.Text;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing.Design;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using Drawing = System.Drawing;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Range-control client for DateTime values, drawn only in horizontal orientation, with any
    /// number of rulers that can sit in the footer or inside the content area.
    /// </summary>
    [ToolboxItem(false)]
    public class DateTimeRangeControlClient : RangeControlClientBase, IRangeControlClientEx {
        /// <summary>
        /// The defaults span the whole DateTime range; the Minimum and Maximum setters keep minimum
        /// no greater than maximum.
        /// </summary>
        private DateTime minimum = DateTime.MinValue;
        private DateTime maximum = DateTime.MaxValue;
        /// <summary>
        /// Created on first read of Rulers, so it is null only until something asks for the
        /// collection.
        /// </summary>
        private DateTimeRangeClientRulerCollection rulers;
        /// <summary>
        /// When null, LabelFormatInfo builds a format from the preferred culture on every read
        /// instead of using this field.
        /// </summary>
        private DateTimeFormatInfo labelFormatInfo;

        #region Events
        /// <summary>
        /// Keys into the component's Events list, one per event; DrawLabelCore checks the
        /// customDrawLabel key before building any event arguments.
        /// </summary>
        static readonly object customLabelText = new object();
        static readonly object customDrawLabel = new object();
        #endregion
        public DateTimeRangeControlClient() {
        }

        #region Events
        public event LabelTextEventHandler CustomLabelText {
            add { Events.AddHandler(customLabelText, value); }
            remove { Events.RemoveHandler(customLabelText, value); }
        }
        public event DateTimeRangeClientCustomDrawLabelEventHandler CustomDrawLabel {
            add { Events.AddHandler(customDrawLabel, value); }
            remove { Events.RemoveHandler(customDrawLabel, value); }
        }
        /// <summary>
        /// Fetches the delegate only when one is registered, so raising with no subscribers does
        /// nothing.
        /// </summary>
        protected virtual void RaiseCustomDrawLabel(DateTimeRangeClientCustomDrawLabelEventArgs e) {
            if (Events[customDrawLabel] != null) {
                DateTimeRangeClientCustomDrawLabelEventHandler handler = (DateTimeRangeClientCustomDrawLabelEventHandler)Events[customDrawLabel];
                handler(this, e);
            }
        }

        #endregion

        #region Rulers
        [
        DXCategory("Behavior"),
        Description("Provides access to a collection of date-time rulers displayed in the client."),
        SmartTagProperty("Rulers", "", SmartTagActionType.RefreshBoundsAfterExecute),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        Editor(typeof(DXCollectionEditorBase), typeof(UITypeEditor))
        ]
        public DateTimeRangeClientRulerCollection Rulers {
            // Lazily creates the collection with this client as its owner.
            get {
                if(rulers == null) {
                    rulers = new DateTimeRangeClientRulerCollection(this);
                }
                return rulers;
            }
        }
        #endregion Rulers

        /// <summary>
        /// Hidden from the designer and ignored: the getter always returns an empty string and the
        /// setter discards the value, because labels are formatted by each ruler through
        /// LabelFormatInfo.
        /// </summary>
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
        public override string LabelFormatString {
            get { return ""; }
            set { }
        }

        /// <summary>
        /// Paints the content background in the view's back color, then draws the content-area
        /// rulers over it from ContentRulersInfo.
        /// </summary>
        protected override void DrawContentCore(RangeControlPaintEventArgs e) {
            e.Cache.FillRectangle(((RangeControlViewInfo)RangeControl.ViewInfo).PaintAppearance.BackColor, e.ContentBounds);
            DrawRulerInContent(e);
        }

        protected override bool IsCustomRulerCore {
            get { return true; }
        }

        /// <summary>
        /// Only Orientation.Horizontal is accepted; vertical layouts are rejected.
        /// </summary>
        protected override bool SupportOrientationCore(Orientation orientation) {
            return orientation == Orientation.Horizontal;
        }

        /// <summary>
        /// Writes the fields directly, skipping ConstrainMinimum/ConstrainMaximum and the layout
        /// refresh the property setters trigger; the range bounds must be boxed DateTime values or
        /// the casts throw.
        /// </summary>
        protected virtual void SetMinMaxCore(RangeControlRange range) {
            minimum = (DateTime)range.Minimum;
            maximum = (DateTime)range.Maximum;
        }

        /// <summary>
        /// Goes through the Minimum setter; DateTime.MinValue can never exceed Maximum, so the
        /// clamp leaves it unchanged.
        /// </summary>
        void ResetMinimum() {
            Minimum = DateTime.MinValue;
        }

        /// <summary>
        /// Designer serialization writes Minimum only when it differs from its DateTime.MinValue
        /// default.
        /// </summary>
        bool ShouldSerializeMinimum() {
            return Minimum != DateTime.MinValue;
        }

        [DXCategory("Behavior")]
        [Description("Gets or sets the minimum available value.")]
        [Editor(typeof(UIObjectEditor), typeof(UITypeEditor))]
        [TypeConverter(typeof(ObjectEditorTypeConverter))]
        public DateTime Minimum {
            get { return minimum; }
            // The value is clamped to Maximum before comparison, so setting Minimum to 2021 while
            // Maximum is 2020-01-01 stores 2020-01-01; an unchanged value does not trigger a
            // relayout.
            set {
                value = ConstrainMinimum(value);
                if(Minimum == value)
                    return;
                minimum = value;
                OnMinimumChanged();
            }
        }

        void ResetMaximum() {
            // Goes through the Maximum setter; DateTime.MaxValue can never be below Minimum, so
            // the clamp leaves it unchanged.
            Maximum = DateTime.MaxValue;
        }

        bool ShouldSerializeMaximum() {
            return Maximum != DateTime.MaxValue;
        }

        [DXCategory("Behavior")]
        [Description("Gets or sets the maximum available value.")]
        [Editor(typeof(UIObjectEditor), typeof(UITypeEditor))]
        [TypeConverter(typeof(ObjectEditorTypeConverter))]
        public DateTime Maximum {
            get { return maximum; }
            // Mirrors Minimum: the value is clamped up to Minimum, and only an actual change calls
            // OnMaximumChanged.
            set {
                value = ConstrainMaximum(value);
                if(Maximum == value)
                    return;
                maximum = value;
                OnMaximumChanged();
            }
        }

        /// <summary>
        /// Counts footer rulers only, so the result is zero whenever ShowLabels is off.
        /// </summary>
        protected virtual int CalcTotalRulersHeight(RangeControlPaintEventArgs e) {
            return CalcTotalRulersHeight(e, false);
        }

        /// <summary>
        /// A footer ruler needs only label height plus vertical label padding; a content ruler also
        /// adds the scaled tick size (when ticks are drawn) and its vertical margin. Example at
        /// 100% scale: label 13, padding 2+2, tick 8, margin 4+4 gives 13+4+8+8 = 33.
        /// </summary>
        protected virtual int CalcRulerHeight(RangeControlPaintEventArgs e, DateTimeFormatInfo info, DateTimeRangeClientRuler ruler) {
            int labelHeight = CalcLabelTextHeight(e, info, ruler);
            Padding labelPadding = GetLabelPadding(ruler);
            if(!ruler.GetShowInContentArea())
                return labelHeight + labelPadding.Vertical;

            int drawTicks = GetDrawTicks(ruler) ? ScaleInteger(ruler.TickSize) : 0;
            return labelHeight + labelPadding.Vertical + drawTicks + ScalePadding(ruler.Margin).Vertical;
        }

        /// <summary>
        /// Sums the rulers on one side of the split: footer rulers count only while ShowLabels is
        /// on, content-area rulers count even when labels are hidden.
        /// </summary>
        protected virtual int CalcTotalRulersHeight(RangeControlPaintEventArgs e, bool useContentAreaRulers) {
            if(!RangeControl.ShowLabels && !useContentAreaRulers)
                return 0;
            int h = 0;
            DateTimeFormatInfo info = LabelFormatInfo;
            foreach(DateTimeRangeClientRuler ruler in Rulers) {
                if(ruler.GetShowInContentArea() != useContentAreaRulers)
                    continue;
                h = h + CalcRulerHeight(e, info, ruler);
            }
            return h;
        }

        /// <summary>
        /// Clamps a proposed minimum down to the current Maximum so the range never inverts.
        /// </summary>
        protected virtual DateTime ConstrainMinimum(DateTime value) {
            if(value > Maximum)
                return Maximum;
            return value;
        }

        /// <summary>
        /// Before the client is attached to a range control there is nothing to relayout, so the
        /// change is only stored.
        /// </summary>
        protected virtual void OnMinimumChanged() {
            if(RangeControl != null)
                RangeControl.LayoutChangedCore();
        }

        /// <summary>
        /// Clamps a proposed maximum up to the current Minimum.
        /// </summary>
        protected virtual DateTime ConstrainMaximum(DateTime value) {
            if(value < Minimum)
                return Minimum;
            return value;
        }

        protected virtual void OnMaximumChanged() {
            if(RangeControl != null)
                RangeControl.LayoutChangedCore();
        }

        protected override bool IsValidTypeCore(Type type) {
            return type == typeof(DateTime);
        }

        /// <summary>
        /// Linear interpolation in ticks, truncated by the long cast: with Minimum Jan 1 and
        /// Maximum Jan 11, 0.25 gives Jan 3 12:00. A value of exactly 1 returns Maximum directly,
        /// because the double product can round past the exact tick span, which for the full
        /// default range would push AddTicks beyond DateTime.MaxValue.
        /// </summary>
        protected override object GetValueCore(double normalizedValue) {
            if(normalizedValue == 1d) return Maximum;
            return Minimum.AddTicks((long)((Maximum.Ticks - Minimum.Ticks) * normalizedValue));
        }

        /// <summary>
        /// Inverse of GetValueCore; values outside Minimum..Maximum give results below 0 or above 1
        /// and are not clamped. Equal bounds return 0 instead of dividing by a zero span.
        /// </summary>
        protected override double GetNormalizedValueCore(object value) {
            DateTime dt = (DateTime)value;
            if(Maximum.Ticks == Minimum.Ticks) return 0;
            return ((double)(dt.Ticks - Minimum.Ticks)) / ((double)(Maximum.Ticks - Minimum.Ticks));
        }

        /// <summary>
        /// The rule index is returned as its plain integer text.
        /// </summary>
        protected override string RuleToStringCore(int ruleIndex) {
            return ruleIndex.ToString();
        }

        protected override double NormalizedRulerDeltaCore {
            get { return 1; }
        }

        /// <summary>
        /// Converts the position back to a DateTime and formats it with the base class's
        /// FlagFormatString.
        /// </summary>
        protected override string ValueToStringCore(double normalizedValue) {
            return string.Format(FlagFormatString, GetValueCore(normalizedValue));
        }

        /// <summary>
        /// Shared refresh hook for property changes, such as a new LabelFormatInfo; it does nothing
        /// until the client is attached.
        /// </summary>
        protected internal virtual void OnPropertiesChanged() {
            if(RangeControl != null)
                RangeControl.LayoutChangedCore();
        }

        /// <summary>
        /// The global WindowsFormsSettings choice selects CurrentCulture; any other setting falls
        /// back to CurrentUICulture.
        /// </summary>
        public static CultureInfo GetPreferredCulture() {
            if(WindowsFormsSettings.PreferredDateTimeCulture == DateTimeCulture.CurrentCulture)
                return CultureInfo.CurrentCulture;
            return CultureInfo.CurrentUICulture;
        }

        [BrowsableAttribute(false),
        DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        public virtual DateTimeFormatInfo LabelFormatInfo {
            // With no explicit value a new format info is built from the preferred culture on each
            // read, so a culture change shows up on the next layout; assigning null restores this
            // behaviour.
            get {
                if(labelFormatInfo == null)
                    return BaseDateTimeMaskManager.GetGoodCalendarDateTimeFormatInfo(GetPreferredCulture());
                return labelFormatInfo;
            }
            set {
                if(labelFormatInfo == value) return;
                labelFormatInfo = value;
                OnPropertiesChanged();
            }
        }

        /// <summary>
        /// Uses the attached range control's scaling when there is one, otherwise the DPI factor of
        /// the default look-and-feel skin, so measurements also work before attachment.
        /// </summary>
        protected int ScaleInteger(int defaultValue) {
            if(RangeControl != null)
                return RangeControl.ScaleInteger(defaultValue);
            return ScaleUtils.ScaleHorizontal(defaultValue, CommonSkins.GetSkin(UserLookAndFeel.Default).DpiScaleFactor);
        }

        /// <summary>
        /// Each side is scaled separately through ScaleInteger.
        /// </summary>
        protected Padding ScalePadding(Padding p) {
            Padding result = new Padding(ScaleInteger(p.Left), ScaleInteger(p.Top), ScaleInteger(p.Right), ScaleInteger(p.Bottom));
            return result;
        }

        protected Padding GetLabelPadding(DateTimeRangeClientRuler ruler) {
            return ScalePadding(ruler.LabelPadding);
        }

        /// <summary>
        /// Measures the label text for the value at ActualRangeMinimum, passing that same value as
        /// the previous label, and keeps only the height; every label of the ruler is assumed to
        /// share this height.
        /// </summary>
        protected int CalcLabelTextHeight(RangeControlPaintEventArgs e, DateTimeFormatInfo info, DateTimeRangeClientRuler ruler) {
            Drawing.Size s = ruler.AppearanceLabel.CalcTextSize((GraphicsCache)e.Cache, ruler.GetLabelText((DateTime)GetValueCore(e.ActualRangeMinimum), info, (DateTime)GetValueCore(e.ActualRangeMinimum)), 0).ToSize();
            return s.Height;
        }

        /// <summary>
        /// Only the main ruler draws the selection, and only when its DrawTicks is not explicitly
        /// False (Default passes). It fills a bar four line-thicknesses tall, centred on the tick
        /// band's midline, across the view's range bounds; with thickness 1 the bar is 4 px,
        /// starting 2 px above the midline.
        /// </summary>
        protected virtual void DrawContentRulerSelection(RangeControlPaintEventArgs e, DateTimeRangeClientRulerDrawInfoArgs ra) {
            if(ra.Ruler.DrawTicks == DefaultBoolean.False) return;

            DateTimeRangeClientRuler primaryRuler = GetMainRuler();
            if(ra.Ruler != primaryRuler)
                return;

            int lineY = ra.RulerTicksBounds.Y + ra.RulerTicksBounds.Height / 2;
            int startX = ((RangeControlViewInfo)RangeControl.ViewInfo).RangeBounds.X;
            int endX = ((RangeControlViewInfo)RangeControl.ViewInfo).RangeBounds.Right;
            int lineHeight = ra.LineThickness * 4;
            if (endX > startX) {
                Drawing.Rectangle lineRect = new Drawing.Rectangle(startX, lineY - lineHeight / 2, endX - startX, lineHeight);
                e.Cache.FillRectangle(((RangeControlViewInfo)this.RangeControl.ViewInfo).BorderColor, lineRect);
            }
        }

        protected virtual void DrawRulerCore(RangeControlPaintEventArgs e, DateTimeRangeClientRulerDrawInfoArgs ra) {
            // The visible window's start and end, converted from normalized positions to dates.
            DateTime currMin = (DateTime)GetValueCore(e.RangeControl.VisibleRangeStartPosition);
            DateTime currMax = (DateTime)GetValueCore(e.RangeControl.VisibleRangeStartPosition + e.RangeControl.VisibleRangeWidth);
            // Resets the per-pass overlap state; the -10000 sentinels are far enough left that the
            // first tick and label are never suppressed.
            ra.PrevLabelRect = new Drawing.Rectangle(-10000, 0, 0, 0);
            ra.PrevArg = null;
            ra.PrevLineX = -10000;
            // delta is the span between the visible start and the value at the scaled MinGridDelta
            // pixel position; each branch turns it into a step of whole units, at least
            // MeasureScale.
            int minGridDeltaReal = ScaleInteger(ra.Ruler.MinGridDelta);
            double nextNormalizedPosition = RangeControl.CalcNormalizedValueByPosition(minGridDeltaReal);
            DateTime nextPosition = (DateTime)GetValueCore(nextNormalizedPosition);
            TimeSpan delta = nextPosition - currMin;
            // Footer rulers get a one-pixel separator along their top edge unless DrawSeparator is
            // explicitly False; content rulers instead get a midline through the tick band (when
            // ticks are drawn) and vertical caps at both band edges.
            if (!ra.Ruler.ShowInContentArea) {
                if (ra.Ruler.DrawSeparator != DefaultBoolean.False)
                    e.Cache.DrawLine(new Drawing.Point(e.ContentBounds.X, ra.Bounds.Y), new Drawing.Point(e.ContentBounds.Right, ra.Bounds.Y), ra.LineColor, 1);
            }
            else {
                if(GetDrawTicks(ra.Ruler)) {
                    int lineY = ra.RulerTicksBounds.Y + ra.RulerTicksBounds.Height/2;
                    e.Cache.DrawLine(new Drawing.Point(ra.RulerTicksBounds.X, lineY - ra.LineThickness/2), new Drawing.Point(ra.RulerTicksBounds.Right, lineY - ra.LineThickness / 2), ra.LineColor, ra.LineThickness);
                }
                e.Cache.DrawLine(new Drawing.Point(ra.RulerTicksBounds.X, ra.RulerTicksBounds.Y), new Drawing.Point(ra.RulerTicksBounds.X, ra.RulerTicksBounds.Bottom), ra.LineColor, ra.LineThickness);
                e.Cache.DrawLine(new Drawing.Point(ra.RulerTicksBounds.Right, ra.RulerTicksBounds.Y), new Drawing.Point(ra.RulerTicksBounds.Right, ra.RulerTicksBounds.Bottom), ra.LineColor, ra.LineThickness);
            }
            // Hour branch: both ends are truncated to the whole hour. Example: delta of 2.3 hours
            // with MeasureScale 1 gives a 3-hour step, so labels fall at 09:00, 12:00, 15:00 and
            // so on.
            if(ra.Ruler.Type == DateTimeRangeClientMeasureType.Hour) {
                currMin = new DateTime(currMin.Year, currMin.Month, currMin.Day, currMin.Hour, 0, 0);
                currMax = new DateTime(currMax.Year, currMax.Month, currMax.Day, currMax.Hour, 0, 0);
                int realDetriment = Math.Max((int)Math.Ceiling(delta.TotalHours), ra.Ruler.MeasureScale);
                long realDetrimentTicks = TimeSpan.TicksPerHour * realDetriment;
                for(DateTime arg = currMin; arg <= currMax; arg = arg.AddHours(realDetriment)) { 
                    DrawLabelCore(e, arg, ra);
                    // Leaves the loop before an increment would pass currMax, so AddHours is never
                    // asked to go beyond the last visible boundary.
                    if(arg.Ticks + realDetrimentTicks > currMax.Ticks) break;
                }
                return;
            }
            if(ra.Ruler.Type == DateTimeRangeClientMeasureType.Day) {
                // Day branch: both ends snap to midnight and the step is whole days.
                currMin = currMin.Date;
                currMax = currMax.Date;
                int realDetriment = Math.Max((int)Math.Ceiling(delta.TotalDays), ra.Ruler.MeasureScale);
                long realDetrimentTicks = TimeSpan.TicksPerDay * realDetriment;
                for(DateTime arg = currMin; arg <= currMax; arg = arg.AddDays(realDetriment)) {
                    DrawLabelCore(e, arg, ra);
                    if(arg.Ticks + realDetrimentTicks > currMax.Ticks) break;
                }
                return;
            }
            if(ra.Ruler.Type == DateTimeRangeClientMeasureType.Week) {
                // Shifts by FirstDayOfWeek minus the current weekday number: Wednesday with Monday
                // first moves back 2 days, while Sunday (0) with Monday (1) first moves forward 1
                // day.
                currMin = currMin.AddDays((int)ra.FormatInfo.FirstDayOfWeek - (int)currMin.DayOfWeek);
                currMin = currMin.Date;
                currMax = currMax.AddDays((int)ra.FormatInfo.FirstDayOfWeek - (int)currMax.DayOfWeek);
                currMax = currMax.Date;
                // The step is measured in weeks, so the loop advances by seven times the week
                // count.
                int realDetriment = Math.Max((int)Math.Ceiling(delta.TotalDays / 7d), ra.Ruler.MeasureScale);
                long realDetrimentTicks = TimeSpan.TicksPerDay * 7L * realDetriment;
                for(DateTime arg = currMin; arg <= currMax; arg = arg.AddDays(realDetriment * 7)) {
                    DrawLabelCore(e, arg, ra);
                    if(arg.Ticks + realDetrimentTicks > currMax.Ticks) break;
                }
                return;
            }
            if(ra.Ruler.Type == DateTimeRangeClientMeasureType.Month) {
                // Month branch: both ends snap to the first of the month, and the step is counted
                // in calendar months via AddMonths.
                currMin = new DateTime(currMin.Year, currMin.Month, 1);
                currMax = new DateTime(currMax.Year, currMax.Month, 1);
                int realDetriment = Math.Max((int)Math.Ceiling(delta.TotalDays / 31d), ra.Ruler.MeasureScale);
                // The early-exit check approximates a month as 31 days, while the loop itself
                // advances by real calendar months.
                long realDetrimentTicks = TimeSpan.TicksPerDay * 31L * realDetriment;
                for(DateTime arg = currMin; arg <= currMax; arg = arg.AddMonths(realDetriment)) {
                    DrawLabelCore(e, arg, ra);
                    if(arg.Ticks + realDetrimentTicks > currMax.Ticks) break;
                }
                return;
            }
            // Any type not matched above falls through to the year branch. The start is moved to
            // January 1, so year ticks fall on year boundaries.
            currMin = new DateTime(currMin.Year, 1, 1);
            currMax = new DateTime(currMax.Year, 1, 1);
            // A year is approximated as 366 days both for turning delta into a step and for the
            // early-exit check.
            int realDetriment2 = Math.Max((int)Math.Ceiling(delta.TotalDays / 366d), ra.Ruler.MeasureScale);
            long realDetrimentTicks2 = TimeSpan.TicksPerDay * 366L * realDetriment2;
            for(DateTime arg = currMin; arg <= currMax; arg = arg.AddYears(realDetriment2)) {
                DrawLabelCore(e, arg, ra);
                if(arg.Ticks + realDetrimentTicks2 > currMax.Ticks) break;
            }
        }

        /// <summary>
        /// Ruler line thickness after DPI scaling.
        /// </summary>
        int GetLineThickness(DateTimeRangeClientRuler ruler) {
            return ScaleInteger(ruler.LineThickness);
        }

        /// <summary>
        /// Visits every content-area ruler; DrawContentRulerSelection ignores all but the main
        /// ruler.
        /// </summary>
        protected override void DrawSelectionCore(RangeControlPaintEventArgs e) {
            foreach (DateTimeRangeClientRulerDrawInfoArgs ra in ContentRulersInfo)
                DrawContentRulerSelection(e, ra);
        }

        /// <summary>
        /// Rebuilds both layout lists from scratch. Content rulers are stacked from a start that
        /// centres their total height in the content bounds (content height 100 and rulers
        /// totalling 40 start 30 px down); footer rulers stack downward from RulerBounds.Y.
        /// </summary>
        protected virtual void CalculateRulers(RangeControlPaintEventArgs e) {
            Drawing.Rectangle r = e.ContentBounds;
            int useContentAreaHeight = CalcTotalRulersHeight(e, true);
            int yHeaderStart = r.Y + (r.Height - useContentAreaHeight) / 2;
            int yFooterStart = e.RulerBounds.Y;
            DateTimeFormatInfo info = LabelFormatInfo;
            ContentRulersInfo = new List<DateTimeRangeClientRulerDrawInfoArgs>();
            RulersInfo = new List<DateTimeRangeClientRulerDrawInfoArgs>();
            for(int i = 0; i < Rulers.Count; i++) {
                DateTimeRangeClientRuler ruler = Rulers[i];
                // Footer rulers are skipped while ShowLabels is off, matching how
                // CalcTotalRulersHeight counts them.
                if(ruler.GetShowInContentArea() || RangeControl.ShowLabels) {
                    DateTimeRangeClientRulerDrawInfoArgs ra = new DateTimeRangeClientRulerDrawInfoArgs();
                    ra.Ruler = Rulers[i];
                    ra.HorizontalIndent = ScaleInteger(ruler.HorizontalIndent);
                    ra.ContentBounds = r;
                    ra.LabelHeight = CalcLabelTextHeight(e, LabelFormatInfo, ruler);
                    ra.LabelPadding = GetLabelPadding(ruler);
                    ra.LineThickness = GetLineThickness(ruler);
                    // With no explicit line color, the label color at alpha 96 gives a faded line.
                    ra.LineColor = ruler.LineColor.IsEmpty ? Drawing.Color.FromArgb(96, e.LabelColor) : ruler.LineColor;
                    ra.LabelColor = ruler.AppearanceLabel.Options.UseForeColor ?  ruler.AppearanceLabel.ForeColor : e.LabelColor;
                    ra.PrevLabelRect = new Drawing.Rectangle(-10000, 0, 0, 0);
                    ra.PrevLineX = -10000;
                    ra.PrevArg = null;
                    ra.FormatInfo = info;
                    int startY = ruler.GetShowInContentArea() ? yHeaderStart : yFooterStart;
                    Drawing.Rectangle rect = new Drawing.Rectangle(e.ContentBounds.X, startY, e.ContentBounds.Width, CalcRulerHeight(e, info, ruler));
                    Drawing.Rectangle labelTicksRect = rect;
                    // For content rulers the margins shrink the bounds used for labels and ticks;
                    // the tick band is TickSize tall, or zero when ticks are off.
                    if (ra.Ruler.GetShowInContentArea()) {
                        Padding margin = ScalePadding(ruler.Margin);
                        labelTicksRect = new Drawing.Rectangle(rect.X, rect.Y + margin.Top, rect.Width, rect.Height - margin.Vertical);
                    }
                    ra.Bounds = labelTicksRect;
                    Drawing.Rectangle drawTicksRect = labelTicksRect;
                    drawTicksRect.Height = GetDrawTicks(ruler) ? ScaleInteger(ruler.TickSize) : 0;
                    // With labels aligned to the top, the tick band moves to the bottom of the
                    // bounds so the labels sit above the ticks.
                    if(ra.Ruler.GetLabelVerticalAlignment() == DateTimeRangeClientLabelVerticalAlignment.Top)
                        drawTicksRect.Y = ra.Bounds.Bottom - drawTicksRect.Height;

                    ra.RulerTicksBounds = drawTicksRect;
                    // Each ruler advances its side's stacking cursor by its full height, margins
                    // included.
                    if(ra.Ruler.GetShowInContentArea()) {
                        ContentRulersInfo.Add(ra);
                        yHeaderStart += rect.Height;
                    }
                    else{
                        RulersInfo.Add(ra);
                        yFooterStart += rect.Height;
                    }
                } 
            }
        }

        /// <summary>
        /// Prefers the first ruler flagged MainRuler, then the first content-area ruler; returns
        /// null when there is neither.
        /// </summary>
        protected DateTimeRangeClientRuler GetMainRuler() {
          DateTimeRangeClientRuler primaryRuler = Rulers.FirstOrDefault(r => r.MainRuler == true) ?? Rulers.FirstOrDefault(r => r.GetShowInContentArea() == true);
          return primaryRuler;
        }

        /// <summary>
        /// Relayouts the rulers only when a graphics cache is available and no animation is
        /// running, so an animation keeps the previous layout. The selection is then narrowed
        /// vertically to the main ruler's tick band, extended upward by half the top label padding:
        /// band top 50, height 8, padding 4 gives Y 48 and height 10.
        /// </summary>
        protected override Drawing.Rectangle CalculateSelectionBoundsCore(RangeControlPaintEventArgs e, Drawing.Rectangle selection) {
            if(e.Cache != null && XtraAnimator.Current.Get(RangeControl, RangeControl.AnimationId) == null)
                CalculateRulers(e);
            DateTimeRangeClientRuler ruler = GetMainRuler();
            if(ruler == null) return selection; 
            DateTimeRangeClientRulerDrawInfoArgs info = ContentRulersInfo.FirstOrDefault(i => i.Ruler == ruler);
            RangeControlViewInfo vi = (RangeControlViewInfo)RangeControl.ViewInfo;
            Drawing.Rectangle result = selection;
            result.Y = info.RulerTicksBounds.Top - info.LabelPadding.Top / 2;
            result.Height = (info.RulerTicksBounds.Height + info.LabelPadding.Top / 2);            
            return result;
        }

        /// <summary>
        /// Filled by CalculateRulers; it stays null until CalculateRulers has run once.
        /// </summary>
        protected List<DateTimeRangeClientRulerDrawInfoArgs> ContentRulersInfo { get; private set; }
        protected List<DateTimeRangeClientRulerDrawInfoArgs> RulersInfo { get; private set; }
        protected internal virtual bool AllowRulerInContentArea => true;
        protected virtual void DrawRulerInContent(RangeControlPaintEventArgs e) {
            foreach (DateTimeRangeClientRulerDrawInfoArgs ra in ContentRulersInfo)
                DrawRulerCore(e, ra);
        }

        /// <summary>
        /// Draws the footer rulers only while ShowLabels is on, and reports true in both cases.
        /// </summary>
        protected override bool DrawRulerCore(RangeControlPaintEventArgs e) {
            if(!RangeControl.ShowLabels)
                return true;
            foreach(DateTimeRangeClientRulerDrawInfoArgs ra in RulersInfo)
                DrawRulerCore(e, ra);
            return true;
        }

        /// <summary>
        /// An explicit True or False wins. Under Default, content-area rulers always draw ticks,
        /// while footer rulers draw them only when the ruler is first in the collection.
        /// </summary>
        protected bool GetDrawTicks(DateTimeRangeClientRuler ruler) {
            if(ruler.DrawTicks != DefaultBoolean.Default)
                return ruler.DrawTicks == DefaultBoolean.True;
            if(ruler.ShowInContentArea)
                return true;
            return Rulers.IndexOf(ruler) == 0;
        }

        /// <summary>
        /// Computes the tick x from the value, asks the ruler for the label text given the previous
        /// shown value (it also reports which measure type it formatted), and picks SmallLabelFont
        /// for adaptive footer labels formatted at the ruler's own type.
        /// </summary>
        protected virtual void DrawLabelCore(RangeControlPaintEventArgs e, DateTime arg,
            DateTimeRangeClientRulerDrawInfoArgs ra) {
            int x = e.CalcX(GetNormalizedValueCore(arg));
            string text = null;
            DateTimeRangeClientMeasureType formattedType = ra.Ruler.Type;
            text = ra.Ruler.GetLabelText(arg, ra.FormatInfo, ra.PrevArg, out formattedType);
            bool isLargeTicks = ra.Ruler.AllowAdaptiveTicks && formattedType == ra.Ruler.Type && !ra.Ruler.GetShowInContentArea();
            Drawing.Size textSize = Drawing.Size.Empty;
            Drawing.Font calcFont = isLargeTicks ? ra.Ruler.SmallLabelFont : ra.Ruler.AppearanceLabel.Font;
            textSize = ((GraphicsCache)e.Cache).CalcTextSize(text, calcFont).ToSize();
            int x1 = 0;
            // Example with tick x 100, text width 40 and padding 3: Far gives 57 (text left of the
            // tick), Center gives 80, Near gives 103.
            switch (ra.Ruler.GetLabelAlignment()) {
                case Alignment.Far:
                    x1 = x - textSize.Width - ra.LabelPadding.Right;
                    break;
                case Alignment.Center:
                    x1 = x - textSize.Width / 2;
                    break;
                case Alignment.Near:
                    x1 = x + ra.LabelPadding.Left;
                    break;
            }
            // Footer labels are centred vertically within LabelHeight; content-area labels start
            // at LabelY.
            Drawing.Rectangle rectText = new Drawing.Rectangle(x1, ra.LabelY + (ra.LabelHeight - textSize.Height) / 2, textSize.Width, textSize.Height);
            if(ra.Ruler.GetShowInContentArea())
                rectText = new Drawing.Rectangle(x1, ra.LabelY, textSize.Width, textSize.Height);
            // A value closer than MinGridDelta to the last drawn tick is dropped whole, with no
            // tick, no label and no state update: last tick 100, delta 20 and x 115 returns here.
            if (x - ra.PrevLineX < ScaleInteger(ra.Ruler.MinGridDelta)) return;
            DateTime? previousArg = ra.PrevArg;
            bool drawTicks = GetDrawTicks(ra.Ruler);
            // Ticks are drawn only for values within Minimum..Maximum. Footer rulers draw
            // full-height grid lines across the content; content rulers draw short ticks only
            // inside the band, reaching the label bottom unless labels are centred.
            if(drawTicks && arg >= Minimum && arg <= Maximum && (x - ra.PrevLineX >= ScaleInteger(ra.Ruler.MinGridDelta))) {
                if(!ra.Ruler.GetShowInContentArea())
                   e.Cache.DrawLine(new Drawing.Point(x, ra.ContentBounds.Y), new Drawing.Point(x, ra.ContentBounds.Bottom), ra.LineColor, ra.LineThickness);
                else {
                    if(x >= ra.RulerTicksBounds.X) {
                        if(x <= ra.RulerTicksBounds.Right) {
                            int tickBottom = ra.Ruler.GetLabelAlignment() != Alignment.Center ? rectText.Bottom : ra.RulerTicksBounds.Bottom;
                            e.Cache.DrawLine(new Drawing.Point(x, ra.RulerTicksBounds.Y), new Drawing.Point(x, tickBottom), ra.LineColor, ra.LineThickness);
                        }
                    }
                }
                // Only a drawn tick moves PrevLineX, so values outside the range do not push later
                // ticks away.
                ra.PrevLineX = x;                    
            }
            // A label that would start within HorizontalIndent of the previous label's right edge
            // is skipped, although its tick stays. PrevArg then records only labels actually
            // shown, which GetLabelText uses as the previous value.
            if(ra.PrevLabelRect.Right + ra.HorizontalIndent > rectText.Left) return;
            ra.PrevArg = arg;
            // Handlers see the proposed text, font, color and bounds. Setting Handled suppresses
            // default drawing entirely; otherwise drawing uses the args' Text and Bounds, taking
            // font and color from the handler's appearance when one was set.
            if (Events[customDrawLabel] != null) {
                DateTimeRangeClientCustomDrawLabelEventArgs customDrawLabelEventArgs = new DateTimeRangeClientCustomDrawLabelEventArgs();
                customDrawLabelEventArgs.Ruler = ra.Ruler;
                customDrawLabelEventArgs.Cache = (GraphicsCache)e.Cache;
                customDrawLabelEventArgs.Text = text;
                customDrawLabelEventArgs.Color = ra.LabelColor;
                customDrawLabelEventArgs.Font = calcFont;
                customDrawLabelEventArgs.Value = arg;
                customDrawLabelEventArgs.Bounds = rectText;
                customDrawLabelEventArgs.PrevValue = previousArg;
                customDrawLabelEventArgs.OriginalAppearance = ra.Ruler.AppearanceLabel;
                RaiseCustomDrawLabel(customDrawLabelEventArgs);
                if (!customDrawLabelEventArgs.Handled) {
                    AppearanceObject textAppearance = customDrawLabelEventArgs.HasSetAppearance ? customDrawLabelEventArgs.Appearance : ra.Ruler.AppearanceLabel;
                    // A content ruler without ticks and with non-centred labels gets a separator
                    // line running down from the band bottom past the label height and padding,
                    // standing in for the tick.
                    if(ra.Ruler.GetShowInContentArea() && ra.Ruler.GetLabelAlignment() != Alignment.Center && !GetDrawTicks(ra.Ruler)) {
                        e.Cache.DrawLine(new Drawing.Point(x, ra.RulerTicksBounds.Bottom), new Drawing.Point(x, ra.RulerTicksBounds.Bottom + rectText.Height + ra.LabelPadding.Vertical), ra.LineColor, ra.LineThickness);
                    }
                    if (customDrawLabelEventArgs.HasSetAppearance)
                        ((GraphicsCache)e.Cache).DrawString(customDrawLabelEventArgs.Text, textAppearance.Font,
                            textAppearance.ForeColor, customDrawLabelEventArgs.Bounds,
                            textAppearance.GetStringFormatInfo());
                    else
                        ((GraphicsCache)e.Cache).DrawString(customDrawLabelEventArgs.Text, customDrawLabelEventArgs.Font,
                            customDrawLabelEventArgs.Color, customDrawLabelEventArgs.Bounds,
                            textAppearance.GetStringFormatInfo());
                }
            }
            else {
                // Same separator rule as in the event path, followed by a plain draw with the
                // computed font and color.
                if(ra.Ruler.GetShowInContentArea() && ra.Ruler.GetLabelAlignment() != Alignment.Center && !GetDrawTicks(ra.Ruler)) {
                    e.Cache.DrawLine(new Drawing.Point(x, ra.RulerTicksBounds.Bottom), new Drawing.Point(x, ra.RulerTicksBounds.Bottom + rectText.Height + ra.LabelPadding.Vertical), ra.LineColor, ra.LineThickness);
                }
                ((GraphicsCache)e.Cache).DrawString(text, calcFont, ra.LabelColor, rectText, ra.Ruler.AppearanceLabel.GetStringFormatInfo());
            }
            // Recorded for every label that got this far, including those a handler marked
            // Handled, so overlap checks use it too.
            ra.PrevLabelRect = rectText;
        }

        /// <summary>
        /// The as-cast yields null when no handler is registered, in which case nothing is invoked.
        /// </summary>
        protected internal void RaiseCustomLabelText(LabelTextEventArgs e) {
            LabelTextEventHandler handler = Events[customLabelText] as LabelTextEventHandler;
            if(handler != null) handler(this, e);
        }
        #region IRangeControlClientEx
        /// <summary>
        /// Builds paint arguments carrying only the cache and returns the total height of the
        /// footer rulers.
        /// </summary>
        int IRangeControlClientEx.CalcRulerHeight(IGraphicsCache cache) {
            return CalcTotalRulersHeight(new RangeControlPaintEventArgs() { Cache = cache });
        }
        #endregion

        /// <summary>
        /// Per-ruler layout computed in CalculateRulers, plus overlap state (PrevLabelRect,
        /// PrevLineX, PrevArg) that DrawRulerCore resets and DrawLabelCore updates during each
        /// pass.
        /// </summary>
        public class DateTimeRangeClientRulerDrawInfoArgs {
            public DateTimeRangeClientRuler Ruler { get; set; }
            public int HorizontalIndent { get; set; }
            public Drawing.Rectangle ContentBounds { get; set; }
            public Drawing.Rectangle Bounds { get; set; }
            public Drawing.Color LineColor { get; set; }
            public Drawing.Color LabelColor { get; set; }
            /// <summary>
            /// Content rulers aligned to the top put labels at the bounds top, with the ticks moved
            /// below them; otherwise labels sit under the tick band plus top padding. Footer labels
            /// start at bounds Y plus top padding.
            /// </summary>
            public int LabelY {
                get {
                    if(Ruler.GetShowInContentArea()) {
                        if(Ruler.GetLabelVerticalAlignment() == DateTimeRangeClientLabelVerticalAlignment.Top)
                            return Bounds.Top;
                        return RulerTicksBounds.Bottom + LabelPadding.Top;
                    }
                    return Bounds.Y + LabelPadding.Top;
                }
            }
            public Padding LabelPadding { get; set; }
            public int LineThickness { get; set; }
            public DateTime Arg { get; set; }
            public Drawing.Rectangle PrevLabelRect { get; set; }
            public DateTime? PrevArg { get; set; }
            public DateTimeFormatInfo FormatInfo { get; set; }
            public int LabelHeight { get; set; }
            public int PrevLineX { get; set; }
            public Drawing.Rectangle RulerTicksBounds { get; set; }
        }
    }
}
