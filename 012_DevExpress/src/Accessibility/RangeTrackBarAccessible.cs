/*
 * Builds the accessible tree for track bars. TrackBarAccessible reports two plus the thumb count
 * as its child count, and when that count changes it adds the thumb children and then the left and
 * right page buttons. The range variant replaces the single thumb with a min and a max thumb. Each
 * of these implements the RangeValue pattern, with its allowed span bounded by the other thumb,
 * and its page areas are measured from the thumb positions. Every child reads live state through
 * the owner's Edit, so no values are cached between calls.
 */
namespace DevExpress.Accessibility {
    using DevExpress.XtraEditors;
    using System;
    using System.Windows.Forms;
    using DevExpress.UIAutomation;
    using DevExpress.XtraEditors.Repository;
    using System.Drawing;
    using DevExpress.XtraEditors.Drawing;
    /// <summary>
    /// Range track bar. It reports two thumbs, so GetChildrenInfo yields four children, and the
    /// thumb objects it adds are the ones stored in MinThumbAccessible and MaxThumbAccessible.
    /// </summary>
    public class RangeTrackBarAccessible : TrackBarAccessible {
        public RangeTrackBarAccessible(DevExpress.XtraEditors.Repository.RepositoryItem item)
            : base(item) {
            this.MinThumbAccessible = new TrackBarMinThumbAccessible(this);
            this.MaxThumbAccessible = new TrackBarMaxThumbAccessible(this);
        }
        RangeTrackBarControl RangeTrackBar { get { return Edit as RangeTrackBarControl; } }
        
        /// <summary>
        /// Uses the raw integer bounds without value conversion. For example, a range of 20 to 80
        /// gives "20 - 80".
        /// </summary>
        public override string Value {
            get {
                RangeTrackBarControl edit = RangeTrackBar;
                if(edit == null) return string.Empty;
                TrackBarRange range = edit.Value;
                return string.Concat(range.Minimum, " - ", range.Maximum);
            }
        }
        protected override AccessibleStates GetState() {
            return AccessibleStates.Default;
        }
        protected override int GetThumbCount() {
            return 2; 
        } 
        
        protected internal TrackBarMinThumbAccessible MinThumbAccessible { get; }
        protected internal TrackBarMaxThumbAccessible MaxThumbAccessible { get; }
        /// <summary>
        /// Adds the stored thumb instances, so the same objects are added each time the children
        /// are rebuilt.
        /// </summary>
        protected override void CreateThumbAccessible() {
            AddChild(MinThumbAccessible);
            AddChild(MaxThumbAccessible);
        }
        protected override void CreateLeftAndRightPageAccessible() {
            AddChild(new RangeTrackBarLeftPageAccessible(this));
            AddChild(new RangeTrackBarRightPageAccessible(this));
        }  
    }
    /// <summary>
    /// Lower thumb of a range track bar. Its RangeValue span runs from Properties.Minimum up to the
    /// current upper value, and every write keeps the current Maximum unchanged.
    /// </summary>
    public class TrackBarMinThumbAccessible : TrackBarIndicatorAccessible, IRangeValueProvider {
        static readonly string ThumbName = "Min";
        RangeTrackBarControl Edit { get { return trackBarAcc?.Edit as RangeTrackBarControl; } }
        public TrackBarMinThumbAccessible(RangeTrackBarAccessible owner) : base(owner) {
        }
        protected override string GetName() {
            return ThumbName;
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Slider;
        }
        public override Rectangle ClientBounds {
            get {
                return Edit?.ViewInfo.MinThumbBounds ?? Rectangle.Empty;
            }
        }
        protected override AccessibleStates GetState() {
            // Focused requires both that the editor contains focus and that Min is its selected
            // thumb.
            AccessibleStates res = base.GetState() | AccessibleStates.Focusable;
            RangeTrackBarControl ed = Edit;
            if(ed != null && ed.EditorContainsFocus && ed.SelectedThumb == RangeTrackBarThumb.Min) 
                res |= AccessibleStates.Focused;
            return res;
        }
        protected override object GetPatternProvider(AutomationPattern pattern) {
            if(pattern == AutomationPattern.RangeValue)
                return this;
            return base.GetPatternProvider(pattern);
        }
        /// <summary>
        /// The getter passes the raw lower value through ConvertValueToEditValue. When
        /// valueMultiplier is set, the setter converts the text back with ConvertEditValueToValue;
        /// otherwise it accepts only integers and ignores any other text.
        /// </summary>
        public override string Value {
            get {
                if(Edit == null) return string.Empty;
                return Edit.Properties.ConvertValueToEditValue(Edit.Value.Minimum).ToString();
            }
            set {
                if(Edit == null) return;
                if(Edit.Properties.valueMultiplier != null) {
                    int val = Edit.Properties.ConvertEditValueToValue(value);
                    Edit.Value = new TrackBarRange(val, Edit.Value.Maximum);
                }
                else {
                    int val;
                    if(int.TryParse(value, out val)) Edit.Value = new TrackBarRange(val, Edit.Value.Maximum);
                }
            }
        }
        /// <summary>
        /// Gives the thumb's position as a percentage of the full property range. For example, with
        /// properties 0..200 and a lower value of 50, (50 - 0) * 100 / 200 = 25. It returns 0 when
        /// the orientation is vertical.
        /// </summary>
        public override double HorizontalScrollPercent {
            get {
                RangeTrackBarControl ed = Edit;
                if(ed != null && ed.Properties.Orientation == Orientation.Horizontal)
                    return (ed.Value.Minimum - ed.Properties.Minimum) * 100d / (ed.Properties.Maximum - ed.Properties.Minimum);
                return 0d;
            }
        }
        /// <summary>
        /// Uses the same formula as the horizontal percent, but only for a vertical orientation.
        /// </summary>
        public override double VerticalScrollPercent {
            get {
                RangeTrackBarControl ed = Edit;
                if(ed != null && ed.Properties.Orientation == Orientation.Vertical)
                    return (ed.Value.Minimum - ed.Properties.Minimum) * 100d / (ed.Properties.Maximum - ed.Properties.Minimum);
                return 0d;
            }
        }
        /// <summary>
        /// Shifts the lower value by the step that the base GetScrollAmount derives from the two
        /// scroll amounts.
        /// </summary>
        public override void Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
            if(Edit != null) {
                int val = GetScrollAmount(horizontalAmount, verticalAmount);
                Edit.Value = new TrackBarRange(Edit.Value.Minimum + val, Edit.Value.Maximum);
            }
        }
        /// <summary>
        /// Inverse of the percent getters, using only the percent that matches the orientation. For
        /// example, 25 percent on 0..200 gives 25 * 200 / 100 + 0 = 50. The int cast truncates
        /// fractions.
        /// </summary>
        public override void SetScrollPercent(double horizontalPercent, double verticalPercent) {
            if(Edit != null) {
                int max = Edit.Properties.Maximum, min = Edit.Properties.Minimum;
                if(Edit.Properties.Orientation == Orientation.Vertical) {
                    Edit.Value = new TrackBarRange((int)(verticalPercent * (max - min)/ 100d + min), Edit.Value.Maximum);
                    return;
                }
                Edit.Value = new TrackBarRange((int)(horizontalPercent * (max - min)/ 100d + min), Edit.Value.Maximum);
            }
        }
        /// <summary>
        /// Truncates toward zero, so 2.9 becomes 2, whereas TrackBarAccessible rounds. The
        /// read-only flag is not checked here.
        /// </summary>
        public void SetValue(double value) {
            if(Edit == null) return;
            Edit.Value = new TrackBarRange((int)value, Edit.Value.Maximum);
        }
        /// <summary>
        /// Returns the raw lower value without the multiplier conversion that the string Value
        /// applies.
        /// </summary>
        double IRangeValueProvider.Value {
            get { return Edit?.Value.Minimum ?? 0; }
        }
        public bool IsReadOnly {
            get {
                return Edit?.ReadOnly ?? false;
            }
        }
        /// <summary>
        /// The upper limit for this thumb is the other thumb's current value, not
        /// Properties.Maximum.
        /// </summary>
        public double Maximum {
            get { return Edit?.Value.Maximum ?? 0; }
        }
        public double Minimum {
            get { return Edit?.Properties.Minimum ?? 0; }
        }
        public double LargeChange {
            get { return Edit?.Properties.LargeChange ?? 0d; }
        }
        public double SmallChange {
            get { return Edit?.Properties.SmallChange ?? 0d; }
        }
    }
    /// <summary>
    /// Upper thumb, mirroring the lower one. Its RangeValue span runs from the current lower value
    /// up to Properties.Maximum, and every write keeps the current Minimum unchanged.
    /// </summary>
    public class TrackBarMaxThumbAccessible : TrackBarIndicatorAccessible, IRangeValueProvider {
        static readonly string ThumbName = "Max";
        RangeTrackBarControl Edit { get { return trackBarAcc?.Edit as RangeTrackBarControl; } }
        public TrackBarMaxThumbAccessible(RangeTrackBarAccessible owner) : base(owner) {
        }
        protected override string GetName() {
            return ThumbName;
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Slider;
        }
        public override Rectangle ClientBounds {
            get {
                return Edit?.ViewInfo.MaxThumbBounds ?? Rectangle.Empty;
            }
        }
        protected override AccessibleStates GetState() {
            AccessibleStates res = base.GetState() | AccessibleStates.Focusable;
            RangeTrackBarControl ed = Edit;
            if(ed != null && ed.EditorContainsFocus && ed.SelectedThumb == RangeTrackBarThumb.Max) 
                res |= AccessibleStates.Focused;
            return res;
        }
        protected override object GetPatternProvider(AutomationPattern pattern) {
            if(pattern == AutomationPattern.RangeValue)
                return this;
            return base.GetPatternProvider(pattern);
        }
        /// <summary>
        /// Converts and parses exactly as the lower thumb does, but reads and writes Maximum.
        /// </summary>
        public override string Value {
            get {
                if(Edit == null) return string.Empty;
                return Edit.Properties.ConvertValueToEditValue(Edit.Value.Maximum).ToString();
            }
            set {
                if(Edit == null) return;
                if(Edit.Properties.valueMultiplier != null) {
                    int val = Edit.Properties.ConvertEditValueToValue(value);
                    Edit.Value = new TrackBarRange(Edit.Value.Minimum, val);
                }
                else {
                    int val;
                    if(int.TryParse(value, out val)) Edit.Value = new TrackBarRange(Edit.Value.Minimum, val);
                }
            }
        }
        /// <summary>
        /// Example: with properties 0..200 and an upper value of 150, (150 - 0) * 100 / 200 = 75.
        /// </summary>
        public override double HorizontalScrollPercent {
            get {
                RangeTrackBarControl ed = Edit;
                if(ed != null && ed.Properties.Orientation == Orientation.Horizontal)
                    return (ed.Value.Maximum - ed.Properties.Minimum) * 100d / (ed.Properties.Maximum - ed.Properties.Minimum);
                return 0d;
            }
        }
        public override double VerticalScrollPercent {
            get {
                RangeTrackBarControl ed = Edit;
                if(ed != null && ed.Properties.Orientation == Orientation.Vertical)
                    return (ed.Value.Maximum - ed.Properties.Minimum) * 100d / (ed.Properties.Maximum - ed.Properties.Minimum);
                return 0d;
            }
        }
        /// <summary>
        /// Adds the step to the upper value and leaves the lower value as it is.
        /// </summary>
        public override void Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
            int val = GetScrollAmount(horizontalAmount, verticalAmount);
            if(Edit != null) Edit.Value = new TrackBarRange(Edit.Value.Minimum, Edit.Value.Maximum + val);
        }
        /// <summary>
        /// Example: 75 percent on 0..200 gives an upper value of 150.
        /// </summary>
        public override void SetScrollPercent(double horizontalPercent, double verticalPercent) {
            if(Edit != null) {
                int max = Edit.Properties.Maximum, min = Edit.Properties.Minimum;
                if(Edit.Properties.Orientation == Orientation.Vertical) {
                    Edit.Value = new TrackBarRange(Edit.Value.Minimum, (int)(verticalPercent * (max - min)/ 100d + min));
                    return;
                }
                Edit.Value = new TrackBarRange(Edit.Value.Minimum, (int)(horizontalPercent * (max - min)/ 100d + min));
            }
        }
        /// <summary>
        /// Truncates the same way as the lower thumb's SetValue.
        /// </summary>
        public void SetValue(double value) {
            if(Edit == null) return;
            Edit.Value = new TrackBarRange(Edit.Value.Minimum, (int)value);
        }
        double IRangeValueProvider.Value {
            get { return Edit?.Value.Maximum ?? 0; }
        }
        public bool IsReadOnly {
            get {
                return Edit?.ReadOnly ?? false;
            }
        }
        public double Maximum {
            get { return Edit?.Properties.Maximum ?? 0; }
        }
        /// <summary>
        /// The lower limit for this thumb is the other thumb's current value.
        /// </summary>
        public double Minimum {
            get { return Edit?.Value.Minimum ?? 0; }
        }
        public double LargeChange {
            get { return Edit?.Properties.LargeChange ?? 0d; }
        }
        public double SmallChange {
            get { return Edit?.Properties.SmallChange ?? 0d; }
        }
    }
    /// <summary>
    /// The left page area is the filled part of the track up to MinThumbPos. GetValue returns the
    /// range's Minimum, so the inherited GetState hides this button once the lower thumb reaches
    /// Properties.Minimum.
    /// </summary>
    public class RangeTrackBarLeftPageAccessible : TrackBarLeftPageAccessible {
        public RangeTrackBarLeftPageAccessible(RangeTrackBarAccessible trAcc) : base(trAcc) { }
        RangeTrackBarControl RangeTrackBar { get { return trackBarAcc?.Edit as RangeTrackBarControl; } }
        public override Rectangle ClientBounds {
            get {
                if(RangeTrackBar == null) return Rectangle.Empty;
                return RangeTrackBar.ViewInfo.TrackPainter.GetFilledRectCore(RangeTrackBar.ViewInfo.TrackInfo, RangeTrackBar.ViewInfo.MinThumbPos);
            }
        }
        protected override int GetValue() {
            return RangeTrackBar != null ? RangeTrackBar.Value.Minimum : base.GetValue();
        }
   }
    /// <summary>
    /// The right page area is the empty part of the track beyond MaxThumbPos. GetValue returns the
    /// range's Maximum, so the inherited GetState hides this button once the upper thumb reaches
    /// Properties.Maximum.
    /// </summary>
    public class RangeTrackBarRightPageAccessible : TrackBarRightPageAccessible {
        public RangeTrackBarRightPageAccessible(TrackBarAccessible trAcc) : base(trAcc) { }
        RangeTrackBarControl RangeTrackBar { get { return trackBarAcc?.Edit as RangeTrackBarControl; } }
        public override Rectangle ClientBounds {
            get {
                if(RangeTrackBar == null) return Rectangle.Empty;
                return RangeTrackBar.ViewInfo.TrackPainter.GetEmptyRectCore(RangeTrackBar.ViewInfo.TrackInfo, RangeTrackBar.ViewInfo.MaxThumbPos);
            }
        }
        protected override int GetValue() {
            return RangeTrackBar != null ? RangeTrackBar.Value.Maximum : base.GetValue();
        }
    }
    /// <summary>
    /// Single-value track bar that serves the RangeValue pattern itself, reading its limits and
    /// steps from the repository item and its current value from the control.
    /// </summary>
    public class TrackBarAccessible : BaseEditAccessible, IRangeValueProvider {
        public TrackBarAccessible(DevExpress.XtraEditors.Repository.RepositoryItem item)
            :base(item) {
        }
        protected override System.Windows.Forms.AccessibleRole GetRole() {
            return AccessibleRole.Slider;
        }
        public new TrackBarControl Edit { get { return base.Edit as TrackBarControl; } }
        protected new DevExpress.XtraEditors.Repository.RepositoryItemTrackBar Item { get { return base.Item as DevExpress.XtraEditors.Repository.RepositoryItemTrackBar; } }
        public override string Value {
            get {
                TrackBarControl edit = Edit;
                if(edit == null) return null;
                return edit.Value.ToString();
            }
        }
        protected DevExpress.XtraEditors.ViewInfo.TrackBarViewInfo ViewInfo { get { return Edit == null ? null : Edit.ViewInfo; } }
        /// <summary>
        /// Keeps any children info from the base, or starts a new one, and sets the MenuItem count
        /// to two page buttons plus the thumbs: three here and four for the range variant.
        /// </summary>
        protected override ChildrenInfo GetChildrenInfo() {
            ChildrenInfo children = base.GetChildrenInfo();
            if(children == null) children = new ChildrenInfo();
            children[ChildType.MenuItem] = 2 + GetThumbCount();
            return children;
        }
        /// <summary>
        /// Runs after the base handles the change. It adds the thumbs first and then the pages, so
        /// the child order is thumb or thumbs, left page, right page.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            CreateThumbAccessible();
            CreateLeftAndRightPageAccessible();
        }
        protected virtual void CreateLeftAndRightPageAccessible() {
            AddChild(new TrackBarLeftPageAccessible(this));
            AddChild(new TrackBarRightPageAccessible(this));
        }
        protected virtual int GetThumbCount() {
            return 1; 
        } 
        protected virtual void CreateThumbAccessible() {
            AddChild(new TrackBarIndicatorAccessible(this));
        }
        protected override object GetPatternProvider(AutomationPattern pattern) {
            if(pattern == AutomationPattern.RangeValue)
                return this;
            return base.GetPatternProvider(pattern);
        }
        bool IRangeValueProvider.IsReadOnly {
            // Limits and steps come from the repository item, so they are available even when no
            // control is attached; Value falls back to 0 in that case.
            get { return Item.ReadOnly; }
        }
        double IRangeValueProvider.Minimum {
            get { return Item.Minimum; }
        }
        double IRangeValueProvider.Maximum {
            get { return Item.Maximum; }
        }
        double IRangeValueProvider.Value {
            get { return Edit != null ? Edit.Value : 0; }
        }
        double IRangeValueProvider.SmallChange {
            get { return Item.SmallChange; }
        }
        double IRangeValueProvider.LargeChange {
            get { return Item.LargeChange; }
        }
        /// <summary>
        /// Math.Round uses banker's rounding by default, so 2.5 becomes 2 and 3.5 becomes 4. The
        /// call does nothing when there is no editor or when the item is read-only.
        /// </summary>
        void IRangeValueProvider.SetValue(double value) {
            if(Edit != null && !Item.ReadOnly) {
                Edit.Value = (int)Math.Round(value);
            }
        }
   }
    /// <summary>
    /// Base for track bar children. It holds the owning TrackBarAccessible, reports the owner's
    /// Accessible as its Parent, and by default uses the whole editor's bounds.
    /// </summary>
    public class TrackBarItemAccessible : BaseAccessible {
        protected TrackBarAccessible trackBarAcc;
        public TrackBarItemAccessible(TrackBarAccessible trackBarAcc) {
            this.trackBarAcc = trackBarAcc;
        }
        public virtual Rectangle GetBoundsCore() {
            if(trackBarAcc.Edit == null) return Rectangle.Empty;
            return trackBarAcc.Edit.Bounds;
        }
        public override AccessibleObject Parent {
            get { return trackBarAcc.Accessible; }
        }
    }
    /// <summary>
    /// Page-right push button. Its bounds are the painter's empty part of the track, and it turns
    /// Invisible when GetValue equals Properties.Maximum, because no page remains to the right.
    /// GetValue is virtual so that the range variant can supply its upper value.
    /// </summary>
    public class TrackBarRightPageAccessible : TrackBarItemAccessible {
        public TrackBarRightPageAccessible(TrackBarAccessible trAcc) : base(trAcc) {}
        protected override string GetName() {
            return "Page right";
        }
        protected override System.Windows.Forms.AccessibleRole GetRole() {
            return AccessibleRole.PushButton;
        }
        public override Rectangle ClientBounds {
            get {
                if(trackBarAcc == null) return Rectangle.Empty;
                return trackBarAcc.Edit.ViewInfo.TrackPainter.GetEmptyRect(trackBarAcc.Edit.ViewInfo.TrackInfo);
            }
        }
        protected override AccessibleStates GetState() {
            if(trackBarAcc == null) return base.GetState();
            if(GetValue() == trackBarAcc.Edit.Properties.Maximum) return AccessibleStates.Invisible;
            return AccessibleStates.Default;
        }
        protected virtual int GetValue() {
            return trackBarAcc.Edit.Value;
        }
    }
    /// <summary>
    /// Page-left push button. Its bounds are the filled part of the track, and it turns Invisible
    /// when GetValue equals Properties.Minimum. The range variant overrides GetValue with its lower
    /// value.
    /// </summary>
    public class TrackBarLeftPageAccessible : TrackBarItemAccessible {
        public TrackBarLeftPageAccessible(TrackBarAccessible trAcc) : base(trAcc) {
        }
        protected override string GetName() {
            return "Page left";
        }
        protected override System.Windows.Forms.AccessibleRole GetRole() {
            return AccessibleRole.PushButton;
        }
        public override Rectangle ClientBounds {
            get {
                if(trackBarAcc == null) return Rectangle.Empty;
                return trackBarAcc.Edit.ViewInfo.TrackPainter.GetFilledRect(trackBarAcc.Edit.ViewInfo.TrackInfo);
            }
        }
        protected override AccessibleStates GetState() {
            if(trackBarAcc == null) return base.GetState();
            if(GetValue() == trackBarAcc.Edit.Properties.Minimum) return AccessibleStates.Invisible;
            return AccessibleStates.Default;
        }
        protected virtual int GetValue() {
            return trackBarAcc.Edit.Value;
        }
    }
}
