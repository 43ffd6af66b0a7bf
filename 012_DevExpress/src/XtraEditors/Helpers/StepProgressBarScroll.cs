/*
 * Drives the scroll bar of a StepProgressBar. Two bars are created and ScrollBar picks the one
 * matching the owner's current orientation. Update recomputes visibility, bounds and range from
 * the owner's view info. A change of the bar's value is mirrored into ScrollOffset and repaints
 * the owner, and ApplyScrollOffset shifts drawing by that offset. Wheel input is animated by
 * AnimatedScrollHelper, which calls back OnScroll to set Value; nested bar classes flip direction
 * for inverted layouts.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using System;
using DevExpress.Utils.Drawing.Animation;
using System.Windows.Forms;
using System.Drawing;
using DevExpress.Utils.Drawing;
using System.Drawing.Drawing2D;
namespace DevExpress.XtraEditors.Helpers {
    public class StepProgressBarScroll : IDisposable, ISupportAnimatedScroll {
        /// <summary>
        /// Small-change step given to both bars.
        /// </summary>
        const int ScrollStep = 20;
        StepProgressBar owner;
        InvertibleVScrollBar vScrollBar;
        InvertibleHScrollBar hScrollBar;
        AnimatedScrollHelper scrollAnimator;
        public StepProgressBarScroll(StepProgressBar owner) {
            this.owner = owner;
            // Both bars start hidden and are only parented to the owner when Visible is assigned.
            this.vScrollBar = new InvertibleVScrollBar() { SmallChange = ScrollStep, Visible = false };
            this.hScrollBar = new InvertibleHScrollBar() { SmallChange = ScrollStep, Visible = false };
            this.vScrollBar.ValueChanged += OnScrollBarValueChanged;
            this.hScrollBar.ValueChanged += OnScrollBarValueChanged;
            // CreateScrollAnimator is virtual and called here, so an override runs before a
            // derived constructor body.
            scrollAnimator = CreateScrollAnimator();
        }
        /// <summary>
        /// Second calls do nothing. Handlers are removed before the bars are disposed, so teardown
        /// raises no ValueChanged into this object.
        /// </summary>
        public void Dispose() {
            if(IsDisposing)
                return;
            IsDisposing = true;
            this.vScrollBar.ValueChanged -= OnScrollBarValueChanged;
            this.hScrollBar.ValueChanged -= OnScrollBarValueChanged;
            this.vScrollBar.Parent = null;
            this.hScrollBar.Parent = null;
            this.vScrollBar.Dispose();
            this.hScrollBar.Dispose();
            scrollAnimator = null;
            owner = null;
        }
        protected virtual AnimatedScrollHelper CreateScrollAnimator() {
            return new AnimatedScrollHelper(this);
        }
        /// <summary>
        /// Last bar value seen by the change handler; GetScrollOffset turns it into a drawing
        /// offset.
        /// </summary>
        protected int ScrollOffset { get; set; }
        protected AnimatedScrollHelper ScrollAnimator {
            get {
                return scrollAnimator;
            }
        }
        /// <summary>
        /// Chosen on each access, so after an orientation change the other bar is used with its own
        /// state.
        /// </summary>
        protected internal ScrollTouchBase ScrollBar {
            get {
                return Orientation == Orientation.Vertical ? vScrollBar : (ScrollTouchBase)hScrollBar;
            }
        }
        public bool IsDisposing { get; private set; }
        public Controls.StepProgressBar.ScrollMode Mode {
            get {
                return owner.ViewInfo.GetActualScrollMode();
            }
        }
        public Orientation Orientation {
            get {
                return owner.Orientation;
            }
        }
        /// <summary>
        /// The setter clamps through CheckScrollValue, so callers may pass out-of-range targets.
        /// </summary>
        public int Value {
            get {
                return ScrollBar.Value;
            }
            set {
                ScrollBar.Value = CheckScrollValue(value);
            }
        }
        /// <summary>
        /// Target of the running wheel animation; successive wheel steps in one direction add to
        /// it.
        /// </summary>
        int toValue = int.MaxValue;
        public int Maximum {
            get {
                return ScrollBar.Maximum;
            }
            set {
                ScrollBar.Maximum = value;
            }
        }
        public bool Enabled {
            get {
                return ScrollBar.Enabled;
            }
            set {
                ScrollBar.Enabled = value;
            }
        }
        public int LargeChange {
            get {
                return ScrollBar.LargeChange;
            }
            set {
                ScrollBar.LargeChange = value;
            }
        }
        /// <summary>
        /// The parent is assigned on every set, even when visibility is unchanged. The UI mode is
        /// reapplied only when visibility actually changes.
        /// </summary>
        public bool Visible {
            get {
                return ScrollBar.ActualVisible;
            }
            set {
                this.ScrollBar.Parent = this.owner;
                if(ScrollBar.ActualVisible == value)
                    return;
                ApplyScrollUIMode();
                ScrollBar.SetVisibility(value);
            }
        }
        public bool IsInvertedLayout {
            get {
                return owner.InversedProgressDirection;
            }
        }
        public bool IsRightToLeft {
            get {
                return owner.ViewInfo.RightToLeft;
            }
        }
        public Rectangle ClientRectangle {
            get {
                return owner.ViewInfo.ClientRect;
            }
        }
        public int DisplayLength {
            get {
                return owner.ViewInfo.ContentAreaLength;
            }
        }
        public int ContentLength {
            get {
                return owner.ViewInfo.ItemsLength;
            }
        }
        /// <summary>
        /// Visibility must come first because UpdateValues reads Visible to decide Enabled.
        /// </summary>
        public void Update() {
            UpdateVisibility();
            UpdateBounds();
            UpdateValues();
        }
        void UpdateVisibility() {
            // Hidden never shows the bar, and Auto shows it only when content overflows, e.g.
            // display 300 and content 500. Other modes always show it.
            Visible =
                Mode != Controls.StepProgressBar.ScrollMode.Hidden &&
                (Mode != Controls.StepProgressBar.ScrollMode.Auto || (Mode == Controls.StepProgressBar.ScrollMode.Auto && DisplayLength < ContentLength));
        }
        /// <summary>
        /// A vertical bar spans the full height at the right edge, or the left edge when
        /// right-to-left. A horizontal bar spans the full width along the bottom.
        /// </summary>
        void UpdateBounds() {
            if(Orientation == Orientation.Vertical) {
                int defaultPassiveSize = ScrollBar.GetDefaultVerticalScrollBarWidth();
                int locationX = !IsRightToLeft ? ClientRectangle.Right - defaultPassiveSize : ClientRectangle.X;
                ScrollBar.Bounds = new Rectangle(new Point(locationX, ClientRectangle.Top), new Size(defaultPassiveSize, ClientRectangle.Height));
                return;
            }
            else {
                int defaultHorizontalSize = ScrollBar.GetDefaultHorizontalScrollBarHeight();
                int locationY = ClientRectangle.Bottom - defaultHorizontalSize;
                ScrollBar.Bounds = new Rectangle(new Point(ClientRectangle.X, locationY), new Size(ClientRectangle.Width, defaultHorizontalSize));
            }
        }
        /// <summary>
        /// A disabled bar gets zero range and value. With content 500 and display 300, Maximum is
        /// 500 and LargeChange is 300. Reassigning Value re-clamps it to the new range, at most
        /// 200.
        /// </summary>
        void UpdateValues() {
            ((IInvertibleScrollBar)ScrollBar).Inverted = IsInvertedLayout;
            Enabled = Visible && ContentLength > DisplayLength;
            Maximum = Enabled ? ContentLength : 0;
            LargeChange = Enabled ? DisplayLength : 0;
            Value = Enabled ? Value : 0;
        }
        /// <summary>
        /// Layout changes hide the bar first; once the layout is done the position returns to the
        /// start.
        /// </summary>
        public void OnLayoutChanging() {
            if(IsDisposing)
                return;
            Visible = false;
        }
        public void OnLayoutChanged() {
            if(IsDisposing)
                return;
            Value = 0;
        }
        /// <summary>
        /// Repaints synchronously with Invalidate then Update, but only once the view info is
        /// ready.
        /// </summary>
        void OnScrollBarValueChanged(object sender, EventArgs e) {
            if(IsDisposing)
                return;
            ScrollOffset = Value;
            if(owner.ViewInfo.IsReady)
                RepaintControl();
        }
        public void OnScrollModeChanged() {
            if(IsDisposing)
                return;
            ApplyScrollUIMode();
        }
        void ApplyScrollUIMode() {
            switch(GetScrollUIMode()) {
                case ScrollUIMode.Touch:
                    ScrollBarBase.ApplyUIMode(ScrollBar, ScrollUIMode.Touch);
                    return;
                case ScrollUIMode.Fluent:
                    ScrollBarBase.ApplyUIMode(ScrollBar, ScrollUIMode.Fluent);
                    return;
                default:
                    ScrollBarBase.ApplyUIMode(ScrollBar); break;
            }
        }
        /// <summary>
        /// Precedence: design mode or Hidden gives Desktop, Auto or Fluent gives Fluent, and Touch
        /// gives Touch. After that a non-default global setting wins, then the look and feel's
        /// touch flag.
        /// </summary>
        ScrollUIMode GetScrollUIMode() {
            if(owner.IsDesignMode || Mode == Controls.StepProgressBar.ScrollMode.Hidden)
                return ScrollUIMode.Desktop;
            if(Mode == Controls.StepProgressBar.ScrollMode.Auto || Mode == Controls.StepProgressBar.ScrollMode.Fluent)
                return ScrollUIMode.Fluent;
            if(Mode == Controls.StepProgressBar.ScrollMode.Touch)
                return ScrollUIMode.Touch;
            if(WindowsFormsSettings.ScrollUIMode != ScrollUIMode.Default)
                return WindowsFormsSettings.ScrollUIMode;
            return owner.LookAndFeel.ActiveLookAndFeel.GetTouchUI() ? ScrollUIMode.Touch : ScrollUIMode.Desktop;
        }
        /// <summary>
        /// Keeps values within 0 to ContentLength minus DisplayLength. With content 500 and display
        /// 300, 250 becomes 200 and -10 becomes 0. When content fits, the only value is 0.
        /// </summary>
        int CheckScrollValue(int value) {
            return Math.Max(0, Math.Min(value, Math.Max(0, ContentLength - DisplayLength)));
        }
        /// <summary>
        /// The direction factor is -1 unless inverted, so a positive wheel delta lowers Value in a
        /// normal layout.
        /// </summary>
        public void OnMouseWheel(int delta) {
            if(IsDisposing || !Enabled)
                return;
            int directionalModifier = GetScrollDirection();
            AnimateScroll(delta * directionalModifier);
        }
        /// <summary>
        /// If the animator is idle, the target is the current value plus distance: 100 with -120
        /// gives -20, clamped to 0 when applied. Mid-animation, a step in the same direction
        /// extends the target, e.g. 220 plus 120 gives 340. An opposite step restarts from the
        /// current value. Steps shorter than 30 get the shorter duration.
        /// </summary>
        void AnimateScroll(int distance) {
            int currentValue = Value;
            if((!ScrollAnimator.Animating))
                toValue = currentValue + distance;
            else {
                // Compares the new step's sign with the remaining travel toward the current
                // target.
                var samedir = Math.Sign(distance) == Math.Sign(toValue - currentValue);
                if(samedir)
                    toValue += distance;
                else
                    toValue = currentValue + distance;
            }
            var duration = Math.Abs(distance) < 30 ? .15f : .25f;
            ScrollAnimator.Scroll(currentValue, toValue, duration, true);
        }
        /// <summary>
        /// Click actions run with touch rendering locked, and the finally block unlocks it even if
        /// OnAction throws.
        /// </summary>
        public void NotifyScrollBar(ScrollNotifyAction action) {
            if(IsDisposing)
                return;
            if(action == ScrollNotifyAction.Click) {
                ScrollBar.LockTouchScrollRender();
                try {
                    ScrollBar.OnAction(action);
                }
                finally {
                    ScrollBar.UnlockTouchScrollRender();
                }
            }
            else
                ScrollBar.OnAction(action);
        }
        /// <summary>
        /// Reserves the bar's thickness on the cross axis whenever the mode isn't Hidden, whether
        /// or not the bar is currently shown.
        /// </summary>
        public void ApplyScrollPadding(ref Rectangle contentRect) {
            if(IsDisposing)
                return;
            if(Mode == Controls.StepProgressBar.ScrollMode.Hidden)
                return;
            if(Orientation == Orientation.Horizontal)
                contentRect.Height -= ScrollBar.GetDefaultHorizontalScrollBarHeight();
            else
                contentRect.Width -= ScrollBar.GetDefaultVerticalScrollBarWidth();
        }
        /// <summary>
        /// Inverse of ApplyScrollPadding: grows the requested size by the bar's thickness.
        /// </summary>
        public Size GetSizeWithScroll(Size size) {
            if(IsDisposing)
                return size;
            if(Mode == Controls.StepProgressBar.ScrollMode.Hidden)
                return size;
            if(Orientation == Orientation.Horizontal)
                size.Height += ScrollBar.GetDefaultHorizontalScrollBarHeight();
            else
                size.Width += ScrollBar.GetDefaultVerticalScrollBarWidth();
            return size;
        }
        /// <summary>
        /// Prepend applies the shift in content coordinates before any existing transform. With
        /// ScrollOffset 50 vertical and not inverted, drawing moves by (0, -50).
        /// </summary>
        public void ApplyScrollOffset(GraphicsCache cache) {
            if(IsDisposing)
                return;
            if(Mode == Controls.StepProgressBar.ScrollMode.Hidden)
                return;
            if(Orientation == Orientation.Horizontal)
                cache.TranslateTransform(GetScrollOffset(), 0, MatrixOrder.Prepend);
            else
                cache.TranslateTransform(0, GetScrollOffset(), MatrixOrder.Prepend);
        }
        /// <summary>
        /// Horizontally, inverted layout and right-to-left cancel each other out, so both together
        /// give -1 like neither.
        /// </summary>
        int GetScrollDirection() {
            if(Orientation == Orientation.Horizontal)
                return (IsInvertedLayout ^ owner.ViewInfo.RightToLeft) ? 1 : -1;
            else
                return IsInvertedLayout ? 1 : -1;
        }
        /// <summary>
        /// Scrolls an item's leading edge to the start. When layout runs from the far side, the
        /// edge is measured from there: width 800 and item right 650 give 150. The setter clamps
        /// the result.
        /// </summary>
        internal void ToItem(Rectangle itemBounds) {
            if(Orientation == Orientation.Horizontal)
                Value = IsInvertedLayout ^ owner.ViewInfo.RightToLeft ? owner.ViewInfo.Bounds.Width - itemBounds.Right : itemBounds.X;
            else
                Value = IsInvertedLayout ? owner.ViewInfo.Bounds.Height - itemBounds.Bottom : itemBounds.Y;
        }
        internal int GetScrollOffset() {
            return ScrollOffset * GetScrollDirection();
        }
        void RepaintControl() {
            owner.Invalidate();
            owner.Update();
        }
        #region ISupportAnimatedScroll
        /// <summary>
        /// Rounds the animator's value to the nearest integer and goes through the clamping setter.
        /// </summary>
        void ISupportAnimatedScroll.OnScroll(double currentScrollValue) {
            Value = (int)Math.Round(currentScrollValue);
        }
        void ISupportAnimatedScroll.OnScrollFinish() {
        }
        void ISupportAnimatedScroll.OnScrollStart() {
        }
        #endregion ISupportAnimatedScroll
        /// <summary>
        /// Lets UpdateValues set Inverted on either bar through the ScrollTouchBase returned by
        /// ScrollBar.
        /// </summary>
        interface IInvertibleScrollBar {
            bool Inverted { get; set; }
        }
        /// <summary>
        /// Inverted triggers a relayout only when it actually changes.
        /// </summary>
        class InvertibleVScrollBar : VScrollBar, IInvertibleScrollBar {
            bool inverted;
            protected override DevExpress.XtraEditors.ViewInfo.ScrollBarViewInfo CreateScrollBarViewInfo() {
                return new InvertibleScrollBarViewInfo(this);
            }
            #region IInvertibleScrollBar
            public bool Inverted {
                get {
                    return inverted;
                }
                set {
                    if(inverted == value)
                        return;
                    inverted = value;
                    LayoutChanged();
                }
            }
            #endregion IInvertibleScrollBar
        }
        class InvertibleHScrollBar : HScrollBar, IInvertibleScrollBar {
            bool inverted;
            protected override DevExpress.XtraEditors.ViewInfo.ScrollBarViewInfo CreateScrollBarViewInfo() {
                return new InvertibleScrollBarViewInfo(this);
            }
            #region IInvertibleScrollBar
            public bool Inverted {
                get {
                    return inverted;
                }
                set {
                    if(inverted == value)
                        return;
                    inverted = value;
                    LayoutChanged();
                }
            }
            #endregion IInvertibleScrollBar
        }
        /// <summary>
        /// Reports inversion as right-to-left. Vertical bars use Inverted alone, so they run bottom
        /// to top; horizontal bars combine the global right-to-left setting with Inverted by XOR.
        /// </summary>
        class InvertibleScrollBarViewInfo : DevExpress.XtraEditors.ViewInfo.ScrollBarViewInfo {
            public InvertibleScrollBarViewInfo(IScrollBar scrollBar) : base(scrollBar) { }
            public override bool IsRightToLeft {
                get {
                    if(base.ScrollBarType == ScrollBarType.Vertical)
                        return ((IInvertibleScrollBar)this.ScrollBar).Inverted;
                    return WindowsFormsSettings.GetIsRightToLeft(this.ScrollBar.RightToLeft) ^ ((IInvertibleScrollBar)this.ScrollBar).Inverted;
                }
            }
            /// <summary>
            /// For an inverted vertical bar, swaps the groove hit results so a groove click still
            /// moves the thumb toward the click.
            /// </summary>
            public override DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest GetHitTest(Point pt) {
                if(IsRightToLeft && base.ScrollBarType == ScrollBarType.Vertical) {
                    DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest hitTest = base.GetHitTest(pt);
                    if(hitTest == DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest.DecGroove)
                        hitTest = DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest.IncGroove;
                    else if(hitTest == DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest.IncGroove)
                        hitTest = DevExpress.XtraEditors.ViewInfo.ScrollBarHitTest.DecGroove;
                    return hitTest;
                }
                return base.GetHitTest(pt);
            }
            /// <summary>
            /// Swaps the arrow roles for an inverted vertical bar, so Up increments and Down
            /// decrements.
            /// </summary>
            protected override ScrollButton GetIncScrollButton() {
                if(IsRightToLeft && base.ScrollBarType == ScrollBarType.Vertical)
                    return ScrollButton.Up;
                return base.GetIncScrollButton();
            }
            protected override ScrollButton GetDecScrollButton() {
                if(IsRightToLeft && base.ScrollBarType == ScrollBarType.Vertical)
                    return ScrollButton.Down;
                return base.GetDecScrollButton();
            }
        }
    }
}
