/*
 * Keeps a vertical and a horizontal scroll bar for an owner that draws HTML content, and turns
 * their values into the offsets used to shift painting. Update lays out the bars and sizes their
 * ranges from the content rectangle. Each value change copies the value into ScrollVOffset or
 * ScrollHOffset and repaints the owner, except during Update. Wheel input is animated by
 * AnimatedScrollHelper, which calls back through ISupportAnimatedScroll.OnScroll to set the
 * vertical value. Edge auto-scroll uses a Windows Forms timer that steps the bar each tick until
 * StopTimer runs.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
    public class HtmlContentControlScrollInfo : IDisposable, ISupportAnimatedScroll {
        /// <summary>
        /// Timer interval in milliseconds between auto-scroll steps. The pixel step per tick is
        /// hScrollDelta or vScrollDelta.
        /// </summary>
        private const int ScrollStep = 10;
        private IHtmlContentControlScrollBarOwner owner;
        /// <summary>
        /// Set only for the length of Update, so value changes made while laying out do not trigger
        /// a repaint from inside the layout pass.
        /// </summary>
        private bool scrollUpdating;
        /// <summary>
        /// Target position of the current wheel animation. AnimateScroll adds to it when a new
        /// wheel step goes the same way.
        /// </summary>
        private int toValue = int.MaxValue;
        private enum AutoScrollDirection {
            None,
            Left,
            Right,
            Top,
            Bottom
        }
        private const int hScrollDelta = 40;
        private const int vScrollDelta = 40;
        private Timer timer;
        private MethodInvoker scroll;
        private AutoScrollDirection direction;
        /// <summary>
        /// Both bars start hidden with Maximum 0 and no parent. They are attached to the owner's
        /// control only when first made visible.
        /// </summary>
        public HtmlContentControlScrollInfo(IHtmlContentControlScrollBarOwner owner) {
            this.owner = owner;
            VScrollBar = new VScrollBar() { SmallChange = owner.SmallChange, Visible = false, Maximum = 0 };
            HScrollBar = new HScrollBar() { SmallChange = owner.SmallChange, Visible = false, Maximum = 0};
            VScrollBar.ValueChanged += OnVScrollBarValueChanged;
            HScrollBar.ValueChanged += OnHScrollBarValueChanged;
            ScrollAnimator = CreateScrollAnimator();
            UpdateMode();
        }
        /// <summary>
        /// Repeat calls return at once. IsDisposing is set first, so any event handler or timer
        /// step that fires during teardown returns early. The owner reference is cleared, so
        /// members that use owner must not be called afterwards.
        /// </summary>
        public void Dispose() {
            if(IsDisposing)
                return;
            IsDisposing = true;
            StopTimer();
            VScrollBar.ValueChanged -= OnVScrollBarValueChanged;
            HScrollBar.ValueChanged -= OnHScrollBarValueChanged;
            VScrollBar.Parent = null;
            HScrollBar.Parent = null;
            VScrollBar.Dispose();
            HScrollBar.Dispose();
            ScrollAnimator = null;
            this.owner = null;
        }
        protected virtual AnimatedScrollHelper CreateScrollAnimator() {
            return new AnimatedScrollHelper(this);
        }
        protected AnimatedScrollHelper ScrollAnimator { get; set; }
        public int ScrollVOffset { get; protected set; }
        public int ScrollHOffset { get; protected set; }
        public bool IsDisposing { get; private set; }
        public bool IsRightToLeft { get { return owner.IsRightToLeft; } }
        public Rectangle ClientRectangle { get { return owner.ClientRect; } }
        public VScrollBar VScrollBar {
            get;
            internal set;
        }
        public HScrollBar HScrollBar {
            get;
            internal set;
        }
        /// <summary>
        /// Overlay scroll bars draw over the content and take no layout space, so they report 0.
        /// </summary>
        public int VScrollBarDisplayWidth { get { return !VScrollBar.IsOverlapScrollBar ? VScrollBar.GetDefaultVerticalScrollBarWidth() : 0; } }
        public int HScrollBarDisplayHeight { get { return !HScrollBar.IsOverlapScrollBar ? HScrollBar.GetDefaultHorizontalScrollBarHeight() : 0; } }
        public bool CheckHit(Point point) {
            return VScrollBar.Bounds.Contains(point) || HScrollBar.Bounds.Contains(point);
        }
        /// <summary>
        /// Lays out only the bars that are visible. Example with client (0,0,300,200), bar
        /// thickness 17 and both bars visible, left-to-right: the vertical bar gets (283,0,17,183).
        /// When the horizontal bar takes space, its height is added to the vertical Maximum so the
        /// last row can scroll clear of it. LargeChange is the client height. If it was 180 and
        /// Value is 50, Value becomes 50+180-200=30. This keeps Value+LargeChange, the bottom edge
        /// of the view, at 230.
        /// </summary>
        public void Update(Rectangle htmlElementRect) {
            scrollUpdating = true;
            int vScrollBarWidth = VScrollBar.GetDefaultVerticalScrollBarWidth();
            int hScrollBarHeight = HScrollBar.GetDefaultHorizontalScrollBarHeight();
            bool hScrollBarVisible = HScrollBar.ActualVisible;
            bool vScrollBarVisible = VScrollBar.ActualVisible;
            if(vScrollBarVisible) {
                int vScrollBarX = IsRightToLeft ? ClientRectangle.X : ClientRectangle.Right - vScrollBarWidth;
                int vScrollBarHeight = hScrollBarVisible ? ClientRectangle.Height - hScrollBarHeight : ClientRectangle.Height;
                VScrollBar.Bounds = new Rectangle(new Point(vScrollBarX, ClientRectangle.Top), new Size(vScrollBarWidth, vScrollBarHeight));
                int vMaximum = htmlElementRect.Height + (hScrollBarVisible && !HScrollBar.IsOverlapScrollBar ? hScrollBarHeight : 0);
                if(VScrollBar.LargeChange != ClientRectangle.Height && VScrollBar.Value != 0)
                    VScrollBar.Value += VScrollBar.LargeChange - ClientRectangle.Height;
                VScrollBar.Maximum = vMaximum;
                VScrollBar.LargeChange = ClientRectangle.Height;
            }
            if(hScrollBarVisible) {
                var hScrollBarBestY = ClientRectangle.Bottom - hScrollBarHeight;
                var hScrollBarWidth = vScrollBarVisible ? ClientRectangle.Width - vScrollBarWidth : ClientRectangle.Width;
                HScrollBar.Bounds = new Rectangle(new Point(ClientRectangle.X, hScrollBarBestY), new Size(hScrollBarWidth, hScrollBarHeight));
                // Mirrors the bar for right-to-left. With X=0, Right=300 and a bar right edge of
                // 283, it moves to x=17, clear of the vertical bar, which is now on the left.
                if(IsRightToLeft) {
                    HScrollBar.Bounds = new Rectangle(new Point(ClientRectangle.X + ClientRectangle.Right - HScrollBar.Bounds.Right, hScrollBarBestY), new Size(hScrollBarWidth, hScrollBarHeight));
                }
                var hScrollBarBestMaximum = htmlElementRect.Width + (vScrollBarVisible && !VScrollBar.IsOverlapScrollBar ? vScrollBarWidth : 0);
                // When the content width changes, Value moves by the same amount. For example, a
                // Maximum going from 500 to 450 lowers Value by 50.
                if(HScrollBar.Maximum != hScrollBarBestMaximum) {
                    HScrollBar.Value -= HScrollBar.Maximum - hScrollBarBestMaximum;
                }
                HScrollBar.Maximum = htmlElementRect.Width + (vScrollBarVisible && !VScrollBar.IsOverlapScrollBar ? vScrollBarWidth : 0);
                if(HScrollBar.LargeChange != ClientRectangle.Width && HScrollBar.Value != 0)
                    HScrollBar.Value += HScrollBar.LargeChange - ClientRectangle.Width;
                HScrollBar.LargeChange = ClientRectangle.Width;
            }
            scrollUpdating = false;
        }
        public void ResetScroll() {
            SetHScrollVisibility(false);
            SetVScrollVisibility(false);
            VScrollBar.Value = 0;
            VScrollBar.Maximum = 0;
            HScrollBar.Value = 0;
            HScrollBar.Maximum = 0;
        }
        /// <summary>
        /// Hiding resets the range to 0 so a stale offset cannot stay in effect. Showing parents
        /// the bar lazily to the owner's control and brings it to the front, so it draws above the
        /// content.
        /// </summary>
        public void SetHScrollVisibility(bool value) {
            HScrollBar.SetVisibility(value);
            if(!value) {
                HScrollBar.Value = 0;
                HScrollBar.Maximum = 0;
            }
            if(value) {
                if(HScrollBar.Parent == null) {
                    HScrollBar.Parent = owner.Control;
                }
                HScrollBar.BringToFront();
            }
        }
        public void SetVScrollVisibility(bool value) {
            VScrollBar.SetVisibility(value);
            if(!value) {
                VScrollBar.Value = 0;
                VScrollBar.Maximum = 0;
            }
            if(value) {
                if(VScrollBar.Parent == null) {
                    VScrollBar.Parent = owner.Control;
                }
                VScrollBar.BringToFront();
            }
        }
        /// <summary>
        /// The offset always follows the bar. Repaint is skipped during Update and while the bar is
        /// hidden.
        /// </summary>
        void OnVScrollBarValueChanged(object sender, EventArgs e) {
            if(IsDisposing) return;
            ScrollVOffset = VScrollBar.Value;
            if(scrollUpdating == false && VScrollBar.ActualVisible)
                Refresh();
        }
        void OnHScrollBarValueChanged(object sender, EventArgs e) {
            if(IsDisposing) return;
            ScrollHOffset = HScrollBar.Value;
            if(scrollUpdating == false && HScrollBar.ActualVisible)
                Refresh();
        }
        public void OnMouseHWheel(int delta) {
        }
        public void UpdateMode() {
            if(IsDisposing) return;
            ApplyScrollUIMode();
        }
        void ApplyScrollUIMode() {
            ScrollBarBase.ApplyUIMode(this.HScrollBar);
            ScrollBarBase.ApplyUIMode(this.VScrollBar);
        }
        public void OnMouseWheel(int delta) {
            if(IsDisposing)
                return;
            AnimateScroll(delta);
        }
        /// <summary>
        /// If no animation is running, the target is current+distance. If one is running and the
        /// new step goes the same way as the remaining travel, it is added to the old target. For
        /// example, at 100 heading to 160, +60 gives 220 and -60 gives 40. Steps under 30 in size
        /// get duration 0.15, others 0.25.
        /// </summary>
        void AnimateScroll(int distance) {
            int currentScrollValue = VScrollBar.Value;
            if (!ScrollAnimator.Animating) {
                toValue = currentScrollValue + distance;
            } else {
                bool isPositiveScroll = Math.Sign(distance) == Math.Sign(toValue - currentScrollValue);
                if (isPositiveScroll) {
                    toValue = toValue + distance;
                } else {
                    toValue = currentScrollValue + distance;
                }
            }
            float duration = (Math.Abs(distance) < 30) ? 0.15f : 0.25f;
            // Caps the target at Maximum - LargeChange, the last position where a full page stays
            // in view. For example, Maximum 1000 and LargeChange 200 give 800.
            toValue = toValue > VScrollBar.Maximum - VScrollBar.LargeChange ? VScrollBar.Maximum - VScrollBar.LargeChange : toValue;
            ScrollAnimator.Scroll(currentScrollValue, toValue, duration, true);
        }
        public void NotifyScrollBar(ScrollNotifyAction action) {
            if(IsDisposing) return;
            // On MouseUp both bars pause touch-scroll rendering while they handle the action. The
            // finally block unlocks them even if OnAction throws.
            if(action == ScrollNotifyAction.MouseUp) {
                VScrollBar.LockTouchScrollRender();
                HScrollBar.LockTouchScrollRender();
                try {
                    VScrollBar.OnAction(action);
                    HScrollBar.OnAction(action);
                } finally {
                    VScrollBar.UnlockTouchScrollRender();
                    HScrollBar.UnlockTouchScrollRender();
                }
            }
            else {
                VScrollBar.OnAction(action);
                HScrollBar.OnAction(action);
            }
        }
        /// <summary>
        /// Prepending the negated offsets shifts content before the other transforms. With
        /// ScrollVOffset 120, an element at y=150 is drawn at y=30.
        /// </summary>
        public void ApplyScrollOffset(GraphicsCache cache) {
            if(IsDisposing) return;
            cache.TranslateTransform(-ScrollHOffset, -ScrollVOffset, MatrixOrder.Prepend);
        }
        /// <summary>
        /// Tells the owner's handler about the scroll, then invalidates and calls Update so the
        /// control repaints at once and does not wait for the message queue.
        /// </summary>
        void Refresh() {
            this.owner.Handler.OnScroll();
            this.owner.Control.Invalidate();
            this.owner.Control.Update();
        }
        /// <summary>
        /// Checks Left, Right, Top, then Bottom, and starts only the first match. A point in a
        /// corner therefore scrolls horizontally. A point outside every edge area stops
        /// auto-scroll.
        /// </summary>
        public void RunAutoScroll(Point cursorPoint) {
            if(IsInsideLeftScrollArea(cursorPoint)) {
                RunTimer(ScrollHorizontal, AutoScrollDirection.Left);
                return;
            }
            if(IsInsideRightScrollArea(cursorPoint)) {
                RunTimer(ScrollHorizontal, AutoScrollDirection.Right);
                return;
            }
            if(IsInsideTopScrollArea(cursorPoint)) {
                RunTimer(ScrollVertical, AutoScrollDirection.Top);
                return;
            }
            if(IsInsideBottomScrollArea(cursorPoint)) {
                RunTimer(ScrollVertical, AutoScrollDirection.Bottom);
                return;
            }
            StopTimer();
        }
        public void SuspendAutoScroll() {
            StopTimer();
        }
        /// <summary>
        /// The area is a strip as thick as a horizontal bar along the bottom edge, plus everything
        /// below it, so dragging past the control keeps it scrolling. The other three checks work
        /// the same way on their own edges.
        /// </summary>
        bool IsInsideBottomScrollArea(Point point) {
            int height = HScrollBar.GetDefaultHorizontalScrollBarHeight();
            Rectangle clientRectangle = ClientRectangle;
            Rectangle scrollArea = new Rectangle(clientRectangle.X, clientRectangle.Bottom - height, clientRectangle.Width, height);
            return scrollArea.Contains(point) || point.Y >= scrollArea.Bottom;
        }
        bool IsInsideTopScrollArea(Point point) {
            int height = HScrollBar.GetDefaultHorizontalScrollBarHeight();
            Rectangle clientRectangle = ClientRectangle;
            Rectangle scrollArea = new Rectangle(clientRectangle.X, clientRectangle.Y, clientRectangle.Width, height);
            return scrollArea.Contains(point) || point.Y <= scrollArea.Top;
        }
        bool IsInsideRightScrollArea(Point point) {
            int width = VScrollBar.GetDefaultVerticalScrollBarWidth();
            Rectangle clientRectangle = ClientRectangle;
            Rectangle scrollArea = new Rectangle(clientRectangle.Right - width, clientRectangle.Y, width, clientRectangle.Height);
            return scrollArea.Contains(point) || point.X >= scrollArea.Right;
        }
        bool IsInsideLeftScrollArea(Point point) {
            int width = VScrollBar.GetDefaultVerticalScrollBarWidth();
            Rectangle clientRectangle = ClientRectangle;
            Rectangle scrollArea = new Rectangle(clientRectangle.X, clientRectangle.Y, width, clientRectangle.Height);
            return scrollArea.Contains(point) || point.X <= scrollArea.Left;
        }
        /// <summary>
        /// A running timer is kept unchanged, so the direction chosen first stays in force until
        /// StopTimer is called.
        /// </summary>
        void RunTimer(MethodInvoker scroll, AutoScrollDirection direction) {
            if (timer != null && timer.Enabled) return;
            this.scroll = scroll;
            this.direction = direction;
            timer = new System.Windows.Forms.Timer();
            timer.Interval = ScrollStep;
            timer.Tick += OnAutoScrollTimerTick;
            timer.Start();
        }
        /// <summary>
        /// After StopTimer sets the direction to None, any tick still queued does nothing.
        /// </summary>
        void OnAutoScrollTimerTick(object sender, EventArgs e) {
            if(direction == AutoScrollDirection.None) return;
            if(scroll == null) return;
            scroll();
        }
        /// <summary>
        /// Steps 40 pixels toward the edge each tick and clamps to the range Minimum - LargeChange
        /// through Maximum - LargeChange. With Maximum 1000, LargeChange 200 and Value 780, a
        /// downward step gives 800, not 820.
        /// </summary>
        void ScrollVertical() {
            if(IsDisposing) return;
            int lineDistance = direction == AutoScrollDirection.Top ? -vScrollDelta : vScrollDelta;
            int newValue = VScrollBar.Value + lineDistance;
            int minimunScroll = VScrollBar.Minimum - VScrollBar.LargeChange;
            int maximunScroll = VScrollBar.Maximum - VScrollBar.LargeChange;
            VScrollBar.Value = Math.Min(Math.Max(minimunScroll, newValue), maximunScroll);
        }
        void ScrollHorizontal() {
            if(IsDisposing) return;
            int lineDistance = direction == AutoScrollDirection.Left ? -hScrollDelta : hScrollDelta;
            int newValue = HScrollBar.Value + lineDistance;
            int minimunScroll = HScrollBar.Minimum - HScrollBar.LargeChange;
            int maximunScroll = HScrollBar.Maximum - HScrollBar.LargeChange;
            HScrollBar.Value = Math.Min(Math.Max(minimunScroll, newValue), maximunScroll);
        }
        /// <summary>
        /// Disposing the timer stops its ticks. Resetting the direction lets the next RunAutoScroll
        /// call start a new timer.
        /// </summary>
        void StopTimer() {
            if(timer != null)
                timer.Dispose();
            timer = null;
            direction = AutoScrollDirection.None;
        }
        /// <summary>
        /// Rounds the animator's fractional position. Setting Value raises ValueChanged, which
        /// updates ScrollVOffset and repaints.
        /// </summary>
        void ISupportAnimatedScroll.OnScroll(double currentScrollValue) {
            VScrollBar.Value = (int)Math.Round(currentScrollValue);
        }
        void ISupportAnimatedScroll.OnScrollFinish() {
        }
        void ISupportAnimatedScroll.OnScrollStart() {
        }
    }
}
