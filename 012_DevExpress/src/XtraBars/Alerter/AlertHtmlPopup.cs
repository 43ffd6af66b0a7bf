/*
 * Shows an alert as a small tool window whose content comes from an HTML template, with its own
 * animation, stacking and auto-hide logic. AlertHtmlPopup copies its template, images and
 * animation settings from an IAlertControl and creates an AlertHtmlContentWindow. ShowForm sizes
 * that window, asks AlertControlHelper for a free slot beside the other visible windows in the
 * same corner and screen, then animates it in; if no slot is free, the alert is handed back to the
 * control to postpone. Once the appear animation ends, a display timer starts the hide animation
 * unless the alert is pinned or a FormClosing handler cancels. AlertContentWindowHtmlContext sends
 * HTML element clicks to the control and polls the cursor to detect when it leaves the window.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.Utils.Html;
using DevExpress.Utils.Html.Base;
using DevExpress.Utils.Html.Drawing;
using DevExpress.Utils.HtmlDrawing;
using DevExpress.Utils.IoC;
using DevExpress.Utils.Internal;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.HtmlContentPopup;

namespace DevExpress.XtraBars.Alerter {
    /// <summary>
    /// Holds the alert's data context and settings; layout, animation and timing are done by the
    /// nested AlertHtmlContentWindow it creates.
    /// </summary>
    public class AlertHtmlPopup : HtmlContentPopup, IAlertWindow, IDisposable, IAlertAnimationTypeProvider {
        public class AlertHtmlContentWindow : HtmlContentWindow, ISupportInvalidate, ISupportXtraAnimation {
            private Point customLocation;
            private bool pinned = false;
            /// <summary>
            /// Stops Close from running twice; it is reset to false whenever a closing handler
            /// cancels, so a later close can try again.
            /// </summary>
            private bool isClosing = false;
            /// <summary>
            /// True from the moment the bitmap snapshot is taken until the animation callback runs;
            /// while set, DrawCore paints only the animated bitmap, not the live HTML root.
            /// </summary>
            private bool animationProgress = false;

            /// <summary>
            /// Fires once the alert has been fully shown for AutoFormDelay, and starts the hide
            /// animation.
            /// </summary>
            protected internal IAnimationTimer windowDisplayTimer = new AnimationTimer();
            /// <summary>
            /// Static, so one list is shared by every alert window; entries are added in OnShown
            /// and removed in OnHidden or DestroyHandle, and it drives stacking and OpenedPopups.
            /// </summary>
            static List<AlertHtmlContentWindow> visibleWindows;
            internal static List<AlertHtmlContentWindow> VisibleWindows {
                get {
                    if (visibleWindows == null) visibleWindows = new List<AlertHtmlContentWindow>();
                    return visibleWindows;
                }
            }

            internal static int VisibleWindowsCount { get { return VisibleWindows.Count; } }

            /// <summary>
            /// The location only picks the screen; CurrentScreen is assigned only here, and
            /// ShowForm and CalcAlertFormLocation read it.
            /// </summary>
            public AlertHtmlContentWindow(AlertHtmlPopup popup, Point location) : this(popup) {
                this.CurrentScreen = CalcCurrentScreen(location);
            }

            private Screen CurrentScreen;
            /// <summary>
            /// Copies corner, delay and speed from the control once, through
            /// AlertPopup.AlertControl; later changes on the control do not reach a window that
            /// already exists.
            /// </summary>
            public AlertHtmlContentWindow(AlertHtmlPopup popup)
                : base(popup) {
                FormLocation = AlertControl.FormLocation;
                AutoFormDelay = AlertControl.AutoFormDelay;
                FormDisplaySpeed = AlertControl.FormDisplaySpeed;
                this.windowDisplayTimer.Elapsed += OnWindowDisplayTimerTick;
            }
            /// <summary>
            /// Also disposes the HTML context, which owns the mouse-leave timer.
            /// </summary>
            protected override void OnDisposing() {
                base.OnDisposing();
                DestroyDisplayTimer();
                if (this.AlertHtmlContext != null)
                    this.AlertHtmlContext.Dispose();
            }
            protected override ContentWindowHtmlContext CreateHtmlContext() {
                return new AlertContentWindowHtmlContext(this);
            }

            /// <summary>
            /// The alert appears without being activated.
            /// </summary>
            protected override bool ShouldActivateOnShown {
                get { return false; }
            }

            protected override bool IsToolWindow {
                get { return true; }
            }

            /// <summary>
            /// A zero handle means the window has no owner window.
            /// </summary>
            protected override IntPtr GetOwnerHandle() {
                return IntPtr.Zero;
            }

            public IAlertControl AlertControl { get { return this.AlertPopup.AlertControl; } }
            public AlertHtmlPopup AlertPopup { get { return (AlertHtmlPopup)this.Popup; } }
            public Point Location {
                get { return base.Bounds.Location; }
                // Moves the window and keeps its current width and height.
                protected set { base.SetBoundsCore(value.X, value.Y, Bounds.Width, Bounds.Height, BoundsSpecified.Location); }
            }
            public Control OwnerControl { get { return null; } }
            public bool CanAnimate {
                get {
                    return true;
                }
            }

            protected internal virtual void StartFormAnimation() {
                CreateWindowAnimation(true);
            }

            /// <summary>
            /// A non-empty customLocation is stored and later overrides stacking in
            /// CalcAlertFormLocation; Point.Empty leaves any earlier value in place.
            /// </summary>
            public void ShowForm(Point customLocation) {
                if (customLocation != Point.Empty)
                    this.customLocation = customLocation;
                int maxWidth = GetDesiredWidth();
                Size maxSize = CalcBestSize(maxWidth);
                // Width is at least 1; height is at least 1 and at most the working area. Example:
                // a best size of 0x900 on a 700-pixel-high working area gives 1x700.
                Size desiredSize = new Size(Math.Max(maxSize.Width, 1), Math.Min(Math.Max(maxSize.Height, 1), CurrentScreen.WorkingArea.Height));
                this.Size = desiredSize;
                Point loc = Point.Empty;
                if (CalcAlertFormLocation(out loc)) {
                    this.Location = loc;
                    StartFormAnimation();
                }
                else {
                    // No free slot: the owner and location are stored for a later retry, and the
                    // control queues the popup; the window is not shown now.
                    AlertPopup.SetPosponed(CheckOwner(), customLocation);
                    this.AlertControl.PostponeAlert(this.AlertPopup);
                }
            }

            /// <summary>
            /// Renders the current content into a bitmap for the animation to move or fade. It
            /// returns null on a zero dimension, and the caller then adds no animation.
            /// </summary>
            private Bitmap InitAnimation(Size size) {
                if (size.Width == 0 || size.Height == 0) return null;
                Bitmap image = new Bitmap(Size.Width, Size.Height);
                using (var graphics = Graphics.FromImage(image))
                    DrawToBackBufferCore(graphics);
                // Set only after the snapshot has been drawn.
                this.animationProgress = true;
                return image;
            }

            /// <summary>
            /// After appearing, the auto-hide countdown starts. After hiding, base.Close is called
            /// directly, so the override's FormClosing event and isClosing check are not run again.
            /// </summary>
            void HandleAnimationFinish(bool appearing) {
                if (appearing) {
                    Invalidate();
                    windowDisplayTimer.Interval = AutoFormDelay;
                    windowDisplayTimer.Enabled = true;
                }
                else base.Close();
            }

            /// <summary>
            /// Called by XtraAnimator when an animation ends. The Growing or FadeIn flag on the
            /// info tells whether the finished animation showed or hid the window; other info types
            /// are not inspected.
            /// </summary>
            object WindowAnimationCallback(BaseAnimationInfo animationInfo) {
                this.animationProgress = false;
                var sizeAnimationInfo = animationInfo as BitmapResizeAnimationInfo;
                var fadeAnimationInfo = animationInfo as BitmapSplineFadeAnimationInfo;

                if (sizeAnimationInfo != null)
                    HandleAnimationFinish(sizeAnimationInfo.Growing);
                else if (fadeAnimationInfo != null)
                    HandleAnimationFinish(fadeAnimationInfo.FadeIn);
                return null;
            }

            /// <summary>
            /// Picks the effect for the direction. None finishes at once, with no bitmap; otherwise
            /// the matching bitmap animation is added with the window's own size and a timing taken
            /// from FormDisplaySpeed.
            /// </summary>
            void CreateWindowAnimation(bool appearing) {
                var actualAnimationType = AlertControlHelper.GetActualAnimationType(AlertPopup, appearing);
               
                if(actualAnimationType == AlertFormShowingEffect.None) {
                    HandleAnimationFinish(appearing);
                }
                else {
                    var bitmap = this.InitAnimation(Size);
                    if (bitmap != null) {
                        int animationTime = AlertControlHelper.GetAnimationTime(FormDisplaySpeed);
                        // The anchor side depends on both the effect and the screen corner, for
                        // example which edge a slide starts from.
                        AnchorSide anchorSide = AlertControlHelper.GetAnchorSide(actualAnimationType, FormLocation);

                        if(actualAnimationType == AlertFormShowingEffect.Reveal) {
                            XtraAnimator.Current.AddBitmapRevealAnimation(this, ViewInfo, animationTime, WindowAnimationCallback, new Rectangle(Point.Empty, Size), bitmap, appearing);
                        }
                        if(actualAnimationType == AlertFormShowingEffect.FadeIn) {
                            XtraAnimator.Current.AddBitmapSplineFadeAnimation(this, ViewInfo, animationTime, WindowAnimationCallback, new Rectangle(Point.Empty, Size), bitmap, appearing);
                        }
                        if(actualAnimationType == AlertFormShowingEffect.MoveHorizontal || actualAnimationType == AlertFormShowingEffect.MoveVertical) {
                            XtraAnimator.Current.AddBitmapMoveAnimation(this, ViewInfo, animationTime, WindowAnimationCallback, new Rectangle(Point.Empty, Size), bitmap, appearing, anchorSide);
                        }
                        if(actualAnimationType == AlertFormShowingEffect.SlideHorizontal || actualAnimationType == AlertFormShowingEffect.SlideVertical) {
                            XtraAnimator.Current.AddBitmapSlideAnimation(this, ViewInfo, animationTime, WindowAnimationCallback, new Rectangle(Point.Empty, Size), bitmap, appearing, anchorSide);
                        }
                    }
                }

                // Only an appearing window needs Show; a hiding one is already on screen. Show
                // runs after the animation is registered.
                if(appearing)
                    Show(new Rectangle(Location, Size));
            }

            /// <summary>
            /// Returns true when a FormClosing handler cancelled; handlers receive the close
            /// reason.
            /// </summary>
            bool GetRaiseFormClosingEvent(AlertFormCloseReason reason) {
                var args = new AlertFormClosingEventArgs(AlertPopup, reason);
                if (AlertPopup.AlertControl != null)
                    AlertPopup.AlertControl.RaiseFormClosing(args);
                return args.Cancel;
            }
            /// <summary>
            /// The timer-driven hide is skipped when pinned or cancelled. Disabling the timer
            /// before the animation keeps it from firing again while hiding.
            /// </summary>
            protected internal virtual void StartHidingAnimation() {
                if (Pinned) return;
                if (GetRaiseFormClosingEvent(AlertFormCloseReason.TimeUp)) {
                    isClosing = false;
                    return;
                }
                isClosing = true;
                windowDisplayTimer.Enabled = false;
                CreateWindowAnimation(false);
            }
            void OnWindowDisplayTimerTick(object sender, EventArgs e) {
                StartHidingAnimation();
            }
            /// <summary>
            /// Can run more than once, since Close and OnDisposing both call it.
            /// </summary>
            void DestroyDisplayTimer() {
                if (windowDisplayTimer != null) {
                    windowDisplayTimer.Elapsed -= OnWindowDisplayTimerTick;
                    windowDisplayTimer.Stop();
                    windowDisplayTimer.Dispose();
                }
            }
            /// <summary>
            /// The user close path raises UserClosing and then closes at once, with no hide
            /// animation.
            /// </summary>
            public override void Close() {
                if (isClosing) return;
                if (GetRaiseFormClosingEvent(AlertFormCloseReason.UserClosing)) {
                    isClosing = false;
                    return;
                }
                isClosing = true;
                DestroyDisplayTimer();
                base.Close();
            }

            /// <summary>
            /// Layout is calculated on every paint, but the HTML root is drawn only when no
            /// animation is running; the current animation frame is then drawn over it.
            /// </summary>
            protected override void DrawCore(GraphicsCache cache) {
                using (var wrappedCache = new GraphicsCacheDxHtmlWrapper(cache, LookAndFeel)) {
                    ViewInfo.Calculate(wrappedCache);
                    if (!this.animationProgress)
                        ViewInfo.Root.Draw(wrappedCache);
                }
                var animationInfo = XtraAnimator.Current.Get(this, ViewInfo);
                if (animationInfo != null) {
                    var bitmapAnimationInfo = animationInfo as BitmapBaseAnimationInfo;
                    if (bitmapAnimationInfo != null)
                        bitmapAnimationInfo.Draw(cache);
                }
            }
            /// <summary>
            /// A width of -1 from the control is treated as no requested width, and the window's
            /// current width is used.
            /// </summary>
            int GetDesiredWidth() {
                int width = -1;
                AlertFormWidthEventArgs eventArgs = new AlertFormWidthEventArgs();
                if(AlertControl != null) width = AlertControl.RaiseGetDesiredAlertFormWidth(eventArgs);
                if (width == -1)
                    width = (Size.Width);
                return width;
            }
            /// <summary>
            /// A custom location always wins. Otherwise the helper receives the bounds of other
            /// visible windows with the same corner and screen, and it returns false when there is
            /// no room.
            /// </summary>
            bool CalcAlertFormLocation(out Point location) {
                if (customLocation != Point.Empty) {
                    location = customLocation;
                    return true;
                }

                // The window itself and any windows on other corners or screens are left out, so
                // each corner keeps its own stack.
                List<Rectangle> bounds = VisibleWindows.FindAll(w => w != null && w != this && w.FormLocation == FormLocation && w.CurrentScreen.Equals(CurrentScreen)).Select(w => w.Bounds).ToList();

                return AlertControlHelper.CalcAlertFormLocation(bounds, CurrentScreen, IsTopForm, IsLeftForm, Size, out location);
            }

            protected override void OnShown() {
                base.OnShown();
                // The check keeps a window that is shown again from being listed twice.
                if(!VisibleWindows.Contains(this))
                    VisibleWindows.Add(this);
            }

            protected override void OnHidden() {
                base.OnHidden();
                VisibleWindows.Remove(this);
            }

            public override void DestroyHandle() {
                base.DestroyHandle();
                VisibleWindows.Remove(this);
            }

            /// <summary>
            /// TopLeft and TopRight count as top; TopLeft and BottomLeft count as left.
            /// </summary>
            internal bool IsTopForm { get { return FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.TopRight; } }
            internal bool IsLeftForm { get { return FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.BottomLeft; } }
            public AlertFormLocation FormLocation { get; set; }

            /// <summary>
            /// Virtual, so the screen choice can be overridden; the control's
            /// AlwaysShowOnMainDisplay setting is passed to the helper.
            /// </summary>
            protected virtual Screen CalcCurrentScreen(Point location) {
                return AlertControlHelper.CalcCurrentScreen(AlertControl.AlwaysShowOnMainDisplay, location);
            }

            /// <summary>
            /// The override is empty, so the base deactivation handling does not run for alert
            /// windows.
            /// </summary>
            protected override void OnDeativate() {
            }

            /// <summary>
            /// Maps opacity onto the byte Alpha and repaints at once. Values are clamped to 0..1;
            /// 0.5 becomes 127 because 127.5 is truncated, so reading it back gives about 0.498.
            /// </summary>
            public double Opacity {
                get {
                    return Alpha / 255d;
                }
                set {
                    double d = value;
                    if (d < 0) d = 0;
                    if (d > 1) d = 1;
                    Alpha = (byte)(d * 255);
                    Update();
                }
            }
            public double DefaultOpacity {
                get { return 1; }
            }
            /// <summary>
            /// Width, Height, Left and Top each change one bounds component and pass only the
            /// matching BoundsSpecified flag.
            /// </summary>
            public int Width {
                get { return Bounds.Width; }
                set { SetBoundsCore(Bounds.X, Bounds.Y, value, Bounds.Height, BoundsSpecified.Width); }
            }
            public int Height {
                get { return Bounds.Height; }
                set { SetBoundsCore(Bounds.X, Bounds.Y, Bounds.Width, value, BoundsSpecified.Height); }
            }
            public int Left {
                get { return Bounds.X; }
                set { SetBoundsCore(value, Bounds.Y, Bounds.Width, Bounds.Height, BoundsSpecified.X); }
            }
            public int Top {
                get { return Bounds.Y; }
                set { SetBoundsCore(Bounds.X, value, Bounds.Width, Bounds.Height, BoundsSpecified.Y); }
            }
            /// <summary>
            /// Repaints only when the position changed.
            /// </summary>
            protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
                base.SetBoundsCore(x, y, width, height, specified);
                if ((specified & (BoundsSpecified.X | BoundsSpecified.Y)) != 0)
                    Invalidate();
            }
            [Browsable(false)]
            public AlertFormDisplaySpeed FormDisplaySpeed { get; set; }
            /// <summary>
            /// Defaults to 7000 and is replaced in the constructor by the control's AutoFormDelay.
            /// </summary>
            int autoFormDelay = 7000;

            [Browsable(false)]
            public int AutoFormDelay {
                get { return autoFormDelay; }
                set { autoFormDelay = value; }
            }

            AlertContentWindowHtmlContext AlertHtmlContext {
                get { return (AlertContentWindowHtmlContext)this.Context; }
            }
            /// <summary>
            /// Pinning disables the auto-hide timer and unpinning enables it again; setting the
            /// same value does nothing.
            /// </summary>
            internal bool Pinned {
                get { return pinned; }
                set {
                    if (this.pinned == value) return;
                    this.pinned = value;
                    windowDisplayTimer.Enabled = !pinned;
                }
            }
            /// <summary>
            /// Cancels any running animation and shows the live content again. It then restarts the
            /// full delay and clears isClosing, so the window can close again later.
            /// </summary>
            internal override void PostponeAutoHiding() {
                this.animationProgress = false;
                this.Invalidate();
                XtraAnimator.RemoveObject(this, ViewInfo);
                windowDisplayTimer.Interval = AutoFormDelay;
                windowDisplayTimer.Stop();
                windowDisplayTimer.Start();
                isClosing = false;
            }
            /// <summary>
            /// Returns null when there is no view, no root or no element with that id; the hit
            /// point is Point.Empty.
            /// </summary>
            internal DxHtmlHitInfo GetElementHitInfo(string elementId) {
                var element = ViewInfo?.Root?.FindElementById(elementId);
                if(element == null) return null;
                return new DxHtmlHitInfo(ViewInfo.Root, element, Point.Empty);
            }
            void ISupportInvalidate.Invalidate() {
                Invalidate();
            }
        }
        /// <summary>
        /// Adds alert click handling and mouse-leave detection to the window's HTML event context.
        /// </summary>
        public class AlertContentWindowHtmlContext : ContentWindowHtmlContext, IDisposable {
            /// <summary>
            /// A System.Windows.Forms timer, so Tick runs on the UI thread.
            /// </summary>
            readonly Timer mouseLeaveTimer;
            public AlertContentWindowHtmlContext(AlertHtmlContentWindow window) : base(window) {
                this.mouseLeaveTimer = new Timer();
                this.mouseLeaveTimer.Interval = 100;
                this.mouseLeaveTimer.Tick += MouseOutTimer_Tick;
            }

            public void Dispose() {
                if(this.mouseLeaveTimer != null) {
                    this.mouseLeaveTimer.Tick -= MouseOutTimer_Tick;
                    this.mouseLeaveTimer.Stop();
                    this.mouseLeaveTimer.Dispose();
                }
                GC.SuppressFinalize(this);
            }

            AlertHtmlContentWindow AlertWindow { get { return (AlertHtmlContentWindow)this.Window; } }

            /// <summary>
            /// The cast relies on CreateMouseEventArgs below having built the args. Base handling
            /// runs first, then the control's click event, then the optional auto-close.
            /// </summary>
            protected override void RaiseMouseClickCore(DxHtmlElementMouseEventArgs e) {
                var ea = (AlertHtmlElementMouseEventArgs)e;
                base.RaiseMouseClickCore(e);

                if(AlertWindow != null) {
                    AlertWindow.AlertControl.RaiseHtmlElementClick(ea);
                    if(ea.HtmlPopup.AlertInfo != null && ea.HtmlPopup.AlertInfo.AutoCloseFormOnClick)
                        AlertWindow.AlertPopup.Close();
                }
            }
            protected override DxHtmlElementMouseEventArgs CreateMouseEventArgs(DxHtmlHitInfo hitInfo, MouseEventArgs e) {
                return new AlertHtmlElementMouseEventArgs(AlertWindow.AlertPopup, hitInfo, e);
            }

            /// <summary>
            /// Each mouse-over restarts the 100 ms poll, so leave detection only runs after the
            /// pointer has been over an element.
            /// </summary>
            protected override void RaiseMouseOverCore(DxHtmlElementMouseEventArgs e) {
                base.RaiseMouseOverCore(e);
                this.mouseLeaveTimer.Stop();
                this.mouseLeaveTimer.Start();
            }
            protected override void RaiseMouseOutCore(DxHtmlElementMouseEventArgs e) {
                base.RaiseMouseOutCore(e);
            }

            /// <summary>
            /// Fires OnMouseLeave once, the first time the cursor is outside the window bounds, and
            /// then stops polling.
            /// </summary>
            void MouseOutTimer_Tick(object sender, EventArgs e) {
                if (this.AlertWindow != null) {
                    if (!this.AlertWindow.Bounds.Contains(Control.MousePosition)) {
                        OnMouseLeave();
                        this.mouseLeaveTimer.Stop();
                    }
                }
            }
        }


        /// <summary>
        /// Used by CreateWindow to choose the window's screen.
        /// </summary>
        Point initialLocation;
        AlertFormShowingEffect formShowingEffect;
        AlertFormShowingEffect showAnimationType;
        AlertFormShowingEffect hideAnimationType;
        bool isDisposed = false;
        /// <summary>
        /// Filled only when ShowForm could not find room; the control reads it through
        /// IAlertWindow.PostponedArgs.
        /// </summary>
        PostponedArgs postponedArgs;
        /// <summary>
        /// Kept on the popup so it can be set before the window exists; ShowFormInternal copies it
        /// to the window.
        /// </summary>
        bool pinned;

        /// <summary>
        /// Copies the template, images and all three animation settings from the control;
        /// dataContext becomes the template's data, and AlertInfo reads it back when it is an
        /// AlertInfo.
        /// </summary>
        public AlertHtmlPopup(Point location, IAlertControl control, object dataContext)
            : base() {
            UseDirectXPaint = DevExpress.Utils.DefaultBoolean.False;
            AlertControl = control;
            DataContext = dataContext;
            HtmlTemplate.Assign(control.CurrentHtmlTemplate);
            HtmlImages = control.HtmlImages;
            FormShowingEffect = control.FormShowingEffect;
            ShowAnimationType = control.ShowAnimationType;
            HideAnimationType = control.HideAnimationType;
            initialLocation = location;
        }

        #region IAlertWindow Members

        bool IAlertWindow.IsDisposed {
            get { return isDisposed; }
        }

        protected override void OnDisposing() {
            base.OnDisposing();
            isDisposed = true;
        }
        /// <summary>
        /// Keeps the owner and location that a postponed alert needs when the control shows it
        /// later.
        /// </summary>
        public void SetPosponed(IWin32Window owner, Point location) {
            this.postponedArgs = new PostponedArgs(owner, location);
        }
        PostponedArgs IAlertWindow.PostponedArgs { get { return postponedArgs; } }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public static List<AlertHtmlPopup> OpenedPopups {
            get {
                List<AlertHtmlPopup> popups = new List<AlertHtmlPopup>();
                foreach(AlertHtmlContentWindow window in AlertHtmlContentWindow.VisibleWindows)
                    popups.Add(window.AlertPopup);
                return popups;
            }
        }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public static int OpenedPopupCount {
            get {
                return AlertHtmlContentWindow.VisibleWindowsCount;
            }
        }

        #endregion
        /// <summary>
        /// Null when the data context is not an AlertInfo.
        /// </summary>
        public AlertInfo AlertInfo {
            get { return DataContext as AlertInfo; }
            set { DataContext = value; }
        }

        public IAlertControl AlertControl { get; private set; }

        /// <summary>
        /// The window is sized and placed or postponed first; FormLoad is raised afterwards in both
        /// cases.
        /// </summary>
        public void ShowForm(IWin32Window owner, Point customLocation) {
            ((AlertHtmlContentWindow)GetWindow(owner)).ShowForm(customLocation);
            ShowFormInternal();
        }
        protected internal virtual void ShowFormInternal() {
            if (AlertWindow != null)
                AlertWindow.Pinned = Pinned;
            AlertControl.RaiseFormLoad(this);
        }
        /// <summary>
        /// The window is built with initialLocation, so its screen is fixed at creation.
        /// </summary>
        protected override HtmlContentWindow CreateWindow(IWin32Window owner) {
            AlertHtmlContentWindow window = new AlertHtmlContentWindow(this, initialLocation);
            window.Create(owner);
            return window;
        }
        /// <summary>
        /// Returning false leaves hiding to the window's display timer and animations.
        /// </summary>
        protected internal override bool CanHideAutomatically() {
            return false;
        }

        protected AlertHtmlContentWindow AlertWindow {
            get { return (AlertHtmlContentWindow)Window; }
        }

        /// <summary>
        /// Stored here and passed to the window if one exists; ShowFormInternal passes it again
        /// after showing.
        /// </summary>
        public bool Pinned {
            get {
                return pinned;
            }
            set {
                if(value != pinned) {
                    pinned = value;
                    if(AlertWindow != null) AlertWindow.Pinned = value;
                }
            }
        }

        public AlertFormShowingEffect FormShowingEffect {
            get { return formShowingEffect; }
            set {
                formShowingEffect = value;
            }
        }
        public AlertFormShowingEffect ShowAnimationType {
            get { return showAnimationType; }
            set {
                showAnimationType = value;
            }
        }
        public AlertFormShowingEffect HideAnimationType {
            get { return hideAnimationType; }
            set {
                hideAnimationType = value;
            }
        }
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DxHtmlHitInfo GetElementHitInfo(string elementId) {
            return this.AlertWindow?.GetElementHitInfo(elementId);
        }
        /// <summary>
        /// Runs the base customization first, then lets the control's handlers change the parsed
        /// template root.
        /// </summary>
        protected override void RaiseCustomizeTemplate(DxHtmlRootElement root) {
            base.RaiseCustomizeTemplate(root);
            AlertControl.RaiseCustomizeHtmlTemplate(new CustomizeAlertHtmlTemplateEventArgs(this, root));
        }
    }
}
