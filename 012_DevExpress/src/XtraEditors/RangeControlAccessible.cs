/*
 * Builds the accessibility tree for a RangeControl. The root pane exposes a scroll bar, selection
 * thumbs, flags, or both, depending on SelectionType, plus an optional ruler and viewport that the
 * client supplies. The scroll bar node holds a selection indicator, a viewport preview with two
 * zoom grips, and two page-shift buttons. Each node reads its bounds and value on demand from the
 * control's view info, selected range or visible range, and only keeps the control reference. The
 * viewport preview and the selection indicator implement the UI Automation scroll pattern,
 * converting between percentages and positions by a factor of 100 along whichever axis matches the
 * control's orientation.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Accessibility;
    using System;
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.UIAutomation;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Repository;

    /// <summary>
    /// Root accessible object for the whole control. Its children are created in
    /// OnChildrenCountChanged under the same conditions that GetChildrenInfo uses to count them.
    /// </summary>
    public class RangeControlAccessible : BaseControlAccessible {
        public RangeControl RangeControl {
            get;
            protected set;
        }
        /// <summary>
        /// Null when the control reference has been cleared by Dispose, or when the control's view
        /// info is not a RangeControlViewInfo.
        /// </summary>
        internal RangeControlViewInfo ViewInfo {
            get {
                return RangeControl?.ViewInfo as RangeControlViewInfo;
            }
        }

        /// <summary>
        /// Null unless the control's client implements IRangeControlAccessibleClient. When it is
        /// null, the ruler and viewport children are neither counted nor created.
        /// </summary>
        IRangeControlAccessibleClient Client {
            get {
                return RangeControl?.Client as IRangeControlAccessibleClient;
            }
        }

        public RangeControlAccessible(RangeControl control) : base(control) {
            RangeControl = control;
        }
        /// <summary>
        /// Child references are kept so that GetSelected can return the viewport node created for
        /// this control.
        /// </summary>
        RangeControlScrollBarAccessible scrollBar;
        RangeControlRangeThumbAccessible minThumb;
        RangeControlRangeThumbAccessible maxThumb;
        RangeControlFlagAccessible leftFlag;
        RangeControlFlagAccessible rightFlag;
        /// <summary>
        /// The ruler and viewport nodes come from the client rather than being built here, so their
        /// type and content depend on the client.
        /// </summary>
        BaseAccessible ruler;
        BaseAccessible viewport;

        protected override AccessibleRole GetRole() {
            return AccessibleRole.Pane;
        }
        /// <summary>
        /// Shows the selected range as "min - max". For example, a selection from 10 to 40 gives
        /// "10 - 40". A detached control gives an empty string.
        /// </summary>
        public override string Value {
            get {
                if(RangeControl == null) return string.Empty;
                var range = RangeControl.SelectedRange;
                return range.Minimum + " - " + range.Maximum;
            }
        }

        /// <summary>
        /// Declares how many children each group contributes. Selection type Flag drops the thumbs
        /// and Thumb drops the flags; any other value keeps both. For example, Thumb with no
        /// accessible client gives 1 scroll bar + 2 thumbs = 3 children, while a type that shows
        /// both gives 5.
        /// </summary>
        protected override ChildrenInfo GetChildrenInfo() {
            var info = new ChildrenInfo();
            if(RangeControl == null) return info;
            info["ScrollBar"] = 1;
            if(RangeControl.SelectionType != RangeControlSelectionType.Flag)
                info["RangeThumbs"] = 2;
            if(RangeControl.SelectionType != RangeControlSelectionType.Thumb)
                info["Flags"] = 2;
            if(Client != null) {
                if(RangeControl.Client.IsCustomRuler)
                    info["Rulers"] = 1;
                if(Client.IsViewportAcessible)
                    info["Viewport"] = 1;
            }
            return info;
        }

        /// <summary>
        /// Rebuilds the children in the order scroll bar, min/max thumbs, left/right flags, ruler,
        /// viewport. The conditions mirror GetChildrenInfo, so the created children match the
        /// declared counts. A detached control gets no children.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            if (RangeControl == null) return;
            AddChild(scrollBar = new RangeControlScrollBarAccessible(RangeControl));
            if(RangeControl.SelectionType != RangeControlSelectionType.Flag) {
                AddChild(minThumb = new RangeControlRangeThumbAccessible(RangeControl, true));
                AddChild(maxThumb = new RangeControlRangeThumbAccessible(RangeControl, false));
            }
            if (RangeControl.SelectionType != RangeControlSelectionType.Thumb) {
                AddChild(leftFlag = new RangeControlFlagAccessible(RangeControl, true));
                AddChild(rightFlag = new RangeControlFlagAccessible(RangeControl, false));
            }
            if (Client != null) { 
                if (RangeControl.Client.IsCustomRuler) {
                    AddChild(ruler = Client.GetAccessibleRuler());
                }
                if (Client.IsViewportAcessible) {
                    AddChild(viewport = Client.GetAccessibleViewport());
                }
            }
        }
        /// <summary>
        /// When the client reports an accessible viewport, that node is reported as the selected
        /// child. Otherwise the base class decides.
        /// </summary>
        protected override BaseAccessible GetSelected() {
            if (Client != null && Client.IsViewportAcessible)
                return viewport;
            return base.GetSelected();
        }
        /// <summary>
        /// Clearing the control first makes Value return an empty string and ViewInfo and Client
        /// return null from then on.
        /// </summary>
        public override void Dispose() {
            RangeControl = null;
            base.Dispose();
        }
    }

    /// <summary>
    /// Common base for every child node. It holds the control reference that the children's
    /// null-guarded Value, ClientBounds and GetName read, and Dispose clears that reference.
    /// </summary>
    public class RangeControlBaseAccessible : BaseAccessible {
        public RangeControl RangeControl {
            get;
            protected set;
        }
        internal RangeControlViewInfo ViewInfo {
            get {
                return RangeControl?.ViewInfo as RangeControlViewInfo;
            }
        }
        public RangeControlBaseAccessible(RangeControl rangeControl) {
            RangeControl = rangeControl;
        }

        public override void Dispose() {
            RangeControl = null;
            base.Dispose();
        }
    }

    /// <summary>
    /// One of the two selection flags. The left flag maps to the range Minimum and
    /// MinRangeFlagBounds; the right flag maps to the range Maximum and MaxRangeFlagBounds.
    /// </summary>
    public class RangeControlFlagAccessible : RangeControlBaseAccessible {
        bool IsLeftFlag { get; }
        public RangeControlFlagAccessible(RangeControl rangeControl, bool left) : base(rangeControl) {
            IsLeftFlag = left;
        }
        public override Rectangle ClientBounds {
            get {
                if (ViewInfo == null) return Rectangle.Empty;
                if (IsLeftFlag) return ViewInfo.MinRangeFlagBounds;
                return ViewInfo.MaxRangeFlagBounds;
            }
        }

        protected override string GetName() {
            // Produces "Min Flag" or "Max Flag".
            return (IsLeftFlag ? "Min" : "Max") + " Flag";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.StaticText;
        }
        public override string Value {
            get {
                if(RangeControl == null) return string.Empty;
                var range = RangeControl.SelectedRange;
                if (IsLeftFlag) return range.Minimum.ToString();
                return range.Maximum.ToString();
            }
        }
    }

    /// <summary>
    /// One of the two selection thumbs. It mirrors the flag node but reads the thumb bounds and
    /// uses the Indicator role.
    /// </summary>
    public class RangeControlRangeThumbAccessible : RangeControlBaseAccessible {
        bool IsLeftThumb { get; }
        public RangeControlRangeThumbAccessible(RangeControl rangeControl, bool left) : base(rangeControl) {
            IsLeftThumb = left;
        }
        public override Rectangle ClientBounds {
            get {
                if (ViewInfo == null) return Rectangle.Empty;
                if (IsLeftThumb) return ViewInfo.MinRangeThumbBounds;
                return ViewInfo.MaxRangeThumbBounds;
            }
        }
        protected override string GetName() {
            return (IsLeftThumb ? "Min" : "Max") + " Selection Thumb";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Indicator;
        }
        public override string Value {
            get {
                if (RangeControl == null) return string.Empty;
                var range = RangeControl.SelectedRange;
                if (IsLeftThumb) return range.Minimum.ToString();
                return range.Maximum.ToString();
            }
        }
    }
    /// <summary>
    /// Pane covering ScrollBarAreaBounds. Unlike the root, its four children do not depend on
    /// selection type or client, so GetChildrenInfo declares fixed counts.
    /// </summary>
    public class RangeControlScrollBarAccessible : RangeControlBaseAccessible {
        RangeControlRangeIndicatorAccessible rangeIndicator;
        RangeControlViewPortPreviewAccessible viewport;
        public RangeControlScrollBarAccessible(RangeControl rangeControl) : base(rangeControl) { }

        public override Rectangle ClientBounds {
            get {
                return ViewInfo?.ScrollBarAreaBounds ?? Rectangle.Empty;
            }
        }
        protected override string GetName() {
            return "Zoom & Scrollbar";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Pane;
        }

        protected override ChildrenInfo GetChildrenInfo() {
            var info = new ChildrenInfo();
            info["RangeIndicator"] = 1;
            info["ViewPortPreview"] = 1;
            info["PageShiftButton"] = 2;
            return info;
        }

        /// <summary>
        /// Creates the selection indicator, the viewport preview, then the start-side and end-side
        /// page buttons, matching the four counts declared above.
        /// </summary>
        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            AddChild(rangeIndicator = new RangeControlRangeIndicatorAccessible(RangeControl));
            AddChild(viewport = new RangeControlViewPortPreviewAccessible(RangeControl));
            AddChild(new RangeControlPageShiftButtonAccessible(RangeControl, true));
            AddChild(new RangeControlPageShiftButtonAccessible(RangeControl, false));
        }
    }


    /// <summary>
    /// Page-shift button beside the viewport thumb. IsLeft selects the start side: left when
    /// horizontal, up when vertical.
    /// </summary>
    public class RangeControlPageShiftButtonAccessible : RangeControlBaseAccessible {
        bool IsLeft { get; }
        public RangeControlPageShiftButtonAccessible(RangeControl rangeControl, bool isLeft) : base(rangeControl) {
            IsLeft = isLeft;
        }


        protected override string GetName() {
            if(RangeControl == null) return string.Empty;
            // The name follows orientation, so the same start-side button reads "Page Left"
            // horizontally and "Page Up" vertically.
            if(RangeControl.RangeViewInfo.IsHorizontal) {
                if(!IsLeft) return "Page Right";
                return "Page Left";
            }
            if(!IsLeft) return "Page Down";
            return "Page Up";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.OutlineButton;
        }
        /// <summary>
        /// The page areas are the parts of the scroll bar on either side of the viewport thumb; the
        /// left or top one runs from the start of ScrollBarAreaBounds to the thumb's near edge.
        /// </summary>
        public override Rectangle ClientBounds {
            get {
                if(RangeControl == null) return Rectangle.Empty;
                var bounds = ViewInfo.ScrollBarThumbBounds;
                // Horizontal example: with the scroll area at X=0 and Right=200 and the thumb at
                // X=50 with Width=30, the start button spans X 0 to 50 (width 50). The end button
                // starts at X=80 with width 200-80=120. Its height is taken from the thumb.
                if(IsLeft)  {
                    if(RangeControl.RangeViewInfo.IsHorizontal)
                        return new Rectangle(ViewInfo.ScrollBarAreaBounds.X, bounds.Y, bounds.X - ViewInfo.ScrollBarAreaBounds.X, bounds.Height);
                    return new Rectangle(bounds.X, ViewInfo.ScrollBarAreaBounds.Y, bounds.Width, bounds.Y - ViewInfo.ScrollBarAreaBounds.Y);
                }
                if(RangeControl.RangeViewInfo.IsHorizontal)
                    return new Rectangle(bounds.Right, bounds.Y, ViewInfo.ScrollBarAreaBounds.Right - bounds.Right, bounds.Height);
                // The vertical case applies the same arithmetic on Y and Bottom, keeping the
                // thumb's X and Width.
                return new Rectangle(bounds.X, bounds.Bottom, bounds.Width, ViewInfo.ScrollBarAreaBounds.Bottom - bounds.Bottom);
            }
        }
    }

    /// <summary>
    /// Scroll thumb of the visible window. It implements the scroll pattern so that automation
    /// clients can read and set VisibleRangeStartPosition as a percentage.
    /// </summary>
    public class RangeControlViewPortPreviewAccessible : RangeControlBaseAccessible, IScrollProvider {
        RangeControlViewportZoomThumbAccessible minThumb;
        RangeControlViewportZoomThumbAccessible maxThumb;
        public RangeControlViewPortPreviewAccessible(RangeControl rangeControl) : base(rangeControl) { }
        public override Rectangle ClientBounds {
            get {
                return ViewInfo?.ScrollBarThumbBounds ?? Rectangle.Empty;
            }
        }
        protected override string GetName() {
            return "Viewport Scroll Thumb";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Indicator;
        }

        /// <summary>
        /// Answers the scroll pattern with this object; every other pattern goes to the base class.
        /// </summary>
        protected override object GetPatternProvider(DevExpress.UIAutomation.AutomationPattern pattern) {
            if(pattern == ScrollPatternIdentifiers.Pattern) return this;
            return base.GetPatternProvider(pattern);
        }

        protected override ChildrenInfo GetChildrenInfo() {
            var info = new ChildrenInfo();
            info["ZoomGrip"] = 2;
            return info;
        }

        protected override void OnChildrenCountChanged() {
            base.OnChildrenCountChanged();
            AddChild(minThumb = new RangeControlViewportZoomThumbAccessible(RangeControl, true));
            AddChild(maxThumb = new RangeControlViewportZoomThumbAccessible(RangeControl, false));
        }
        /// <summary>
        /// Formats the window ends through the client. For example, start 0.2 and width 0.3 give
        /// ValueToString(0.2) + " - " + ValueToString(0.5). Without a control or a client the
        /// result is empty.
        /// </summary>
        public override string Value {
            get {
                if(RangeControl == null) return string.Empty;
                var start = RangeControl.VisibleRangeStartPosition;
                var length = RangeControl.VisibleRangeWidth;
                var client = RangeControl.Client;
                if(client == null) return string.Empty;
                return client.ValueToString(start) + " - " + client.ValueToString(start + length);
            }
        }

        void IScrollProvider.Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
        }
        /// <summary>
        /// Only the argument for the control's orientation is used and the other is ignored. For
        /// example, a horizontal control with horizontalPercent 25 sets the start position to 0.25.
        /// </summary>
        void IScrollProvider.SetScrollPercent(double horizontalPercent, double verticalPercent) {
            if(RangeControl.RangeViewInfo.IsHorizontal) { 
                RangeControl.VisibleRangeStartPosition = horizontalPercent / 100d;
                return;
            }
            RangeControl.VisibleRangeStartPosition = verticalPercent / 100d;
        }
        /// <summary>
        /// Reverse of SetScrollPercent: a start position of 0.25 reports 25 on the orientation axis
        /// and 0 on the other.
        /// </summary>
        double IScrollProvider.HorizontalScrollPercent {
            get {
                if(RangeControl.RangeViewInfo.IsHorizontal)
                    return RangeControl.VisibleRangeStartPosition * 100d;
                return 0;
            }
        }
        double IScrollProvider.VerticalScrollPercent {
            get {
                if(RangeControl.RangeViewInfo.IsHorizontal)
                    return 0;
                return RangeControl.VisibleRangeStartPosition * 100d;
            }
        }
        /// <summary>
        /// The view size is RangeMaximum minus RangeMinimum from the range view info on the
        /// orientation axis, and 0 on the other.
        /// </summary>
        double IScrollProvider.HorizontalViewSize {
            get {
                if(RangeControl.RangeViewInfo.IsHorizontal)
                    return RangeControl.RangeViewInfo.RangeMaximum - RangeControl.RangeViewInfo.RangeMinimum;
                return 0;
            }
        }
        double IScrollProvider.VerticalViewSize {
            get {
                if(RangeControl.RangeViewInfo.IsHorizontal)
                    return 0;
                return RangeControl.RangeViewInfo.RangeMaximum - RangeControl.RangeViewInfo.RangeMinimum;
            }
        }
        /// <summary>
        /// Exactly one of the two scrollable flags is true, chosen by IsHorizontal.
        /// </summary>
        bool IScrollProvider.HorizontallyScrollable => RangeControl.RangeViewInfo.IsHorizontal;
        bool IScrollProvider.VerticallyScrollable => !RangeControl.RangeViewInfo.IsHorizontal;
    }
    /// <summary>
    /// Zoom grip at one end of the viewport thumb. The left grip reports the visible start
    /// position; the right grip reports start plus width. Both are formatted by the client.
    /// </summary>
    public class RangeControlViewportZoomThumbAccessible : RangeControlBaseAccessible {
        bool IsLeftThumb { get; }
        public RangeControlViewportZoomThumbAccessible(RangeControl rangeControl, bool left) : base(rangeControl) {
            IsLeftThumb = left;
        }
        protected override string GetName() {
            return (IsLeftThumb ? "Min" : "Max") + " Zoom Grip";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Grip;
        }
        public override Rectangle ClientBounds {
            get {
                if (ViewInfo == null) return Rectangle.Empty;
                if (IsLeftThumb) return ViewInfo.LeftScaleThumbBounds;
                return ViewInfo.RightScaleThumbBounds;
            }
        }
        public override string Value {
            get {
                if (RangeControl == null) return string.Empty;
                var client = RangeControl.Client;
                if (client == null) return string.Empty;
                if (IsLeftThumb) return client.ValueToString(RangeControl.VisibleRangeStartPosition);
                return client.ValueToString(RangeControl.VisibleRangeStartPosition + RangeControl.VisibleRangeWidth);
            }
        }
    }

    /// <summary>
    /// Scroll thumb of the selected range. Through the scroll pattern it moves the whole selection
    /// while keeping its width.
    /// </summary>
    public class RangeControlRangeIndicatorAccessible : RangeControlBaseAccessible, IScrollProvider {
        public RangeControlRangeIndicatorAccessible(RangeControl rangeControl) : base(rangeControl) { }

        public override Rectangle ClientBounds {
            get {
                return ViewInfo?.RangeIndicatorBounds ?? Rectangle.Empty;
            }
        }
        protected override string GetName() {
            return "Selection Scroll Thumb";
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.Indicator;
        }

        protected override object GetPatternProvider(DevExpress.UIAutomation.AutomationPattern pattern) {
            if (pattern == ScrollPatternIdentifiers.Pattern) return this;
            return base.GetPatternProvider(pattern);
        }

        void IScrollProvider.Scroll(ScrollAmount horizontalAmount, ScrollAmount verticalAmount) {
        }
        /// <summary>
        /// Shifts the selection by rewriting its normalized bounds. For example, a selection from
        /// 0.2 to 0.5 (width 0.3) with horizontalPercent 40 goes to Min 0, Max 0.3, then Max 0.7,
        /// then Min 0.4. This order keeps Minimum no greater than Maximum after each assignment.
        /// </summary>
        void IScrollProvider.SetScrollPercent(double horizontalPercent, double verticalPercent) {
            RangeControlNormalizedRange normalizedRange = RangeControl.NormalizedSelectedRange;
            double selectedRangewSize = normalizedRange.Maximum - normalizedRange.Minimum;
            normalizedRange.Minimum = 0;
            normalizedRange.Maximum = selectedRangewSize;
            if (RangeControl.RangeViewInfo.IsHorizontal) {
                normalizedRange.Maximum += horizontalPercent / 100d;
                normalizedRange.Minimum = horizontalPercent / 100d;
                return;
            }
            normalizedRange.Maximum += verticalPercent / 100d;
            normalizedRange.Minimum = verticalPercent / 100d;
        }
        /// <summary>
        /// Same "min - max" text as the root node, read from the selected range.
        /// </summary>
        public override string Value {
            get {
                if(RangeControl == null) return string.Empty;
                var range = RangeControl.SelectedRange;
                return range.Minimum + " - " + range.Maximum;
            }
        }
        /// <summary>
        /// Reports the normalized selection Minimum times 100; for example, 0.4 gives 40. The axis
        /// that does not match the orientation reports 0.
        /// </summary>
        double IScrollProvider.HorizontalScrollPercent {
            get {
                if (RangeControl.RangeViewInfo.IsHorizontal)
                    return RangeControl.NormalizedSelectedRange.Minimum * 100d;
                return 0;
            }
        }
        double IScrollProvider.VerticalScrollPercent {
            get {
                if (RangeControl.RangeViewInfo.IsHorizontal)
                    return 0;
                return RangeControl.NormalizedSelectedRange.Minimum * 100d;
            }
        }
        double IScrollProvider.HorizontalViewSize {
            get {
                if (RangeControl.RangeViewInfo.IsHorizontal)
                    return RangeControl.RangeViewInfo.RangeMaximum - RangeControl.RangeViewInfo.RangeMinimum;
                return 0;
            }
        }
        double IScrollProvider.VerticalViewSize {
            get {
                if (RangeControl.RangeViewInfo.IsHorizontal)
                    return 0;
                return RangeControl.RangeViewInfo.RangeMaximum - RangeControl.RangeViewInfo.RangeMinimum;
            }
        }
        bool IScrollProvider.HorizontallyScrollable => RangeControl.RangeViewInfo.IsHorizontal;
        bool IScrollProvider.VerticallyScrollable => !RangeControl.RangeViewInfo.IsHorizontal;
    }
}
