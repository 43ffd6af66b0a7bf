/*
 * A top-level layered window covers a control with a translucent background and a looping wait
 * animation, and runs its own message loop on the thread that calls Show. Callers set the handles,
 * skin, DPI and cursor, call Initialize to resolve the skin colors and loading element, and then
 * call Show, which blocks in RunMessageLoop until WM_QUIT arrives. Close posts a registered quit
 * message to that thread. ProcessQuit then either fades Alpha to zero and posts WM_QUIT when the
 * fade ends, or posts it at once. Drawing goes from UpdateCore through
 * OverlayLayeredWindowViewInfo, which resolves the options against the cached skin properties,
 * into OverlayLayeredWindowPainter.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Internal;
using DevExpress.Utils.DPI;
using DevExpress.Utils.DirectXPaint;
using DevExpress.Utils.DirectXPaint.DirectComposition;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.CodedUISupport;
using NativeMethods = DevExpress.Utils.Drawing.Helpers.NativeMethods;
using NativeVista = DevExpress.Utils.Drawing.Helpers.NativeVista;

namespace DevExpress.XtraSplashScreen {
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public partial class OverlayLayeredWindow : DirectXLayeredWindow {
        /// <summary>
        /// A registered message string gives the same id for every window in the session and never
        /// clashes with built-in messages; RunMessageLoop compares thread messages against it.
        /// </summary>
        private static readonly int quitMessage = NativeMethods.RegisterWindowMessage("OverlayLayeredWindow.QuitMessage");
        /// <summary>
        /// SC_MASK clears the four low bits that Windows uses internally in a WM_SYSCOMMAND wParam
        /// before the value is compared with SC_CLOSE.
        /// </summary>
        const long SC_CLOSE = 0xF060L;
        const long SC_MASK = 0xFFF0L;
        const int WS_EX_TOOLWINDOW = 0x80;
        const int WM_CREATE = 0x1;
        const int WM_SETCURSOR = 0x20;
        const int SWP_NOZORDER = 0x4;
        readonly OverlayLayeredWindowPainter painter;
        readonly OverlayLayeredWindowViewInfo viewInfo;
        readonly OverlayAnimationHelperBase animationHelper;
        readonly PropertyAnimationHelper fadeInAnimationHelper;
        readonly PropertyAnimationHelper fadeOutAnimationHelper;
        /// <summary>
        /// Id of the thread that ran Show; Close and CloseCore post their messages to it, so those
        /// messages reach the loop only after Show has set it.
        /// </summary>
        int threadID;
        string skinName;
        string paletteName;
        int dpi;
        IntPtr ownerHwnd;
        IntPtr controlHwnd;
        IntPtr topWindowHwnd;
        WindowCornerMode controlHwndWindowCornerMode;
        byte alpha;
        Cursor cursor;
        Rectangle regionRect;
        SkinElement loadingElement;
        Color defaultForeColor;
        /// <summary>
        /// Filled lazily by LoadSkinProperties; a DPI change disposes the held value and marks the
        /// cache dirty, so the next read rebuilds it.
        /// </summary>
        ValueCache<OverlaySkinProperties> skinPropertiesCache;
        OverlayLayeredWindowSkinProvider skinProvider;
        readonly IOverlayWindowOptions options;
        readonly IOverlayWindowExecutionContext executionContext;
        /// <summary>
        /// Screen rectangle that OnShown applies as the clip region once the window is shown.
        /// </summary>
        internal Rectangle? startupRegionRect;

        public OverlayLayeredWindow(IOverlayWindowOptions options, IOverlayWindowExecutionContext executionContext) {
            Guard.ArgumentNotNull(options, nameof(options));
            Guard.ArgumentNotNull(executionContext, nameof(executionContext));

            this.options = options;
            this.executionContext = executionContext;

            this.controlHwnd = IntPtr.Zero;
            this.ownerHwnd = IntPtr.Zero;
            this.topWindowHwnd = IntPtr.Zero;
            this.skinName = (string)SkinStyle.DevExpress;
            this.controlHwndWindowCornerMode = WindowCornerMode.Default;
            this.dpi = 96;
            this.paletteName = string.Empty;
            this.cursor = null;
            this.regionRect = Rectangle.Empty;
            this.skinProvider = null;
            this.painter = CreatePainter();
            this.viewInfo = CreateViewInfo();
            this.animationHelper = CreateAnimationHelper();
            this.fadeInAnimationHelper = CreateFadeInAnimationHelper();
            this.fadeOutAnimationHelper = CreateFadeOutAnimationHelper();
            // The cache only stores the loader delegate here; nothing is loaded until Initialize
            // or a drawing read touches Value.
            this.skinPropertiesCache = new ValueCache<OverlaySkinProperties>(LoadSkinProperties);
        }

        ImageRotationParams GetRotationParams() => ViewInfo.RotationParams;
        LineAnimationParams GetLineAnimationParams() => ViewInfo.LineAnimationParams;
        #region public interface
        /// <summary>
        /// Blocks the calling thread: creating, showing, the start of the fade-in and the animation
        /// all happen before RunMessageLoop, which returns only when WM_QUIT is retrieved. If the
        /// context is cancelled, nothing runs and no window is created.
        /// </summary>
        public void Show() {
            if(this.ExecutionContext.IsCancellationRequested) {
                return;
            }
            this.threadID = NativeMethods.GetCurrentThreadId();
            Create(this.OwnerHwnd, false);
            EnsureCursorInitialized();
            base.ShowCore();
            // With fade-in, Alpha starts from the field's initial 0 and the fade helper raises it;
            // without it, Alpha jumps straight to the target opacity.
            if(this.ViewInfo.FadeIn)
                DoFadeIn();
            else
                this.alpha = this.ViewInfo.Opacity;
            this.AnimationHelper.Start();

            Update();
            RunMessageLoop();
        }
        public bool ShowFocused { get; internal set; }
        /// <summary>
        /// Posts a message instead of closing directly, and the shutdown, including any fade-out,
        /// runs in ProcessQuit once the loop picks the message up.
        /// </summary>
        public void Close(bool hideFirst = false) {
            if(hideFirst)
                Hide();
            NativeMethods.PostThreadMessage(this.threadID, quitMessage);
        }
        /// <summary>
        /// Must run before skin properties are first read, because the loader uses loadingElement
        /// and only this method assigns it. It also forces that load at once, so the default image
        /// size comes from the window's Bounds at this moment.
        /// </summary>
        public void Initialize() {
            this.defaultForeColor = LookAndFeelHelper.GetSystemColorEx(this.SkinProvider, SystemColors.ControlText);
            this.loadingElement = CommonSkins.GetSkin(this.SkinProvider)[CommonSkins.SkinLoadingBig];
            EnsureSkinProperties();
        }

        OverlaySkinProperties EnsureSkinProperties() => this.skinPropertiesCache.Value;

        /// <summary>
        /// Created on first access from the SkinName current at that time; later SkinName changes
        /// do not replace it.
        /// </summary>
        protected internal ISkinProvider SkinProvider => this.skinProvider ?? (this.skinProvider = new OverlayLayeredWindowSkinProvider(SkinName));

        public byte Alpha {
            get {
                return this.alpha;
            }
            // Setting the same value does nothing. Any change recalculates the layout and redraws
            // through UpdateCore, which is how the fade helpers animate the window.
            set {
                if(Alpha == value)
                    return;
                this.alpha = value;
                UpdateCore();
            }
        }
        public string SkinName {
            get { return this.skinName; }
            set {
                this.skinName = value;
            }
        }
        public string PaletteName {
            get { return this.paletteName; }
            set {
                this.paletteName = value;
            }
        }
        public int DPI {
            get { return this.dpi; }
            set {
                this.dpi = value;
            }
        }
        public IntPtr ControlHwnd {
            get { return this.controlHwnd; }
            set {
                this.controlHwnd = value;
            }
        }
        public IntPtr OwnerHwnd {
            get { return this.ownerHwnd; }
            set {
                this.ownerHwnd = value;
            }
        }
        public WindowCornerMode ControlHwndWindowCornerMode {
            get { return this.controlHwndWindowCornerMode; }
            set {
                this.controlHwndWindowCornerMode = value;
            }
        }
        public IntPtr TopWindowHwnd {
            get { return this.topWindowHwnd; }
            set { this.topWindowHwnd = value; }
        }
        public Cursor Cursor {
            get { return this.cursor; }
            set { this.cursor = value; }
        }

        public void EnsureVisible() {
            if(!base.IsVisible)
                ShowCore();
        }
        public void EnsureHidden() {
            if(base.IsVisible)
                Hide();
        }
        public bool Visible {
            get { return IsVisible; }
            set {
                if(value)
                    EnsureVisible();
                else
                    EnsureHidden();
            }
        }
        /// <summary>
        /// A negative X or Y is clamped to 0 before the comparison, so (-10, 5, 100, 50) becomes
        /// (0, 5, 100, 50) and the size is kept. Before the handle exists, the value is only
        /// stored.
        /// </summary>
        public Rectangle RegionRect {
            get { return this.regionRect; }
            set {
                if(value.X < 0)
                    value.X = 0;
                if(value.Y < 0)
                    value.Y = 0;
                if(RegionRect == value)
                    return;
                this.regionRect = value;
                OnRegionRectChanged();
            }
        }
        #endregion
        void OnRegionRectChanged() {
            if(!IsCreated)
                return;
            OverlayHelper.SetRectRegion(Handle, RegionRect);
        }
        protected virtual OverlaySkinProperties LoadSkinProperties() {
            IOverlaySkinPropertiesLoader loader = CreateSkinPropertiesLoader();
            return loader.Load();
        }
        /// <summary>
        /// Sending WM_SETCURSOR to itself applies a custom cursor at once, instead of waiting for
        /// the mouse to move over the window.
        /// </summary>
        void EnsureCursorInitialized() {
            if(IsCustomCursorSpecified) {
                NativeMethods.SendMessage(Handle, WM_SETCURSOR, Handle, IntPtr.Zero);
            }
        }
        internal bool IsCustomCursorSpecified {
            get {
                // A null cursor and the default cursor both mean no override, so WM_SETCURSOR
                // falls through to base handling.
                if(Cursor == null || Cursor == Cursors.Default)
                    return false;
                return true;
            }
        }
        internal bool LockZOrder { get; set; }
        internal bool WasHiddenByIconic { get; set; }
        protected int Width { get { return Bounds.Width; } }
        protected int Height { get { return Bounds.Height; } }
        /// <summary>
        /// GetMessage returns 0 only for WM_QUIT, which ends the loop, and -1 on failure, which
        /// becomes an exception. The registered quit message starts ProcessQuit but is still
        /// translated and dispatched like any other message.
        /// </summary>
        protected virtual void RunMessageLoop() {
            if(this.ExecutionContext.IsCancellationRequested) {
                return;
            }
            int result;

            NativeMethods.NativeMessage msg = new NativeMethods.NativeMessage();
            int hashCode = quitMessage;
            OverlayLayeredWindow owner = this;
            while((result = NativeMethods.GetMessage(ref msg, (DevExpress.Utils.Drawing.Helpers.NativeMethods.HWND)IntPtr.Zero, 0, 0)) != 0) {
                if(result == -1)
                    throw new Exception("GetMessage");

                if(msg.msg == hashCode) {
                    owner.ProcessQuit();
                }

                NativeMethods.TranslateMessage(ref msg);
                NativeMethods.DispatchMessage(ref msg);
            }
        }

        /// <summary>
        /// A custom painter that handles a message takes it before anything else here.
        /// </summary>
        protected override void WndProc(ref Message msg) {
            if(CheckCustomHandlers(ref msg))
                return;
            // The system close command is ignored, so Alt+F4 and the system menu cannot close the
            // overlay; only the quit-message path closes it.
            if(msg.Msg == (int)DevExpress.Utils.Drawing.Helpers.NativeMethods.WindowMesages.WM_SYSCOMMAND) {
                if((msg.WParam.ToInt64() & SC_MASK) == SC_CLOSE)
                    return;
            }
            bool handled = false;
            switch(msg.Msg) {
                case WM_CREATE:
                    // The return value is not used here, so WM_CREATE still goes on to
                    // base.WndProc.
                    OnWmCreate(ref msg);
                    break;
                case WM_SETCURSOR:
                    handled = OnWmSetCursor(ref msg);
                    break;
                case (int)DevExpress.Utils.Drawing.Helpers.NativeMethods.WindowMesages.WM_DPICHANGED:
                    handled = OnWmDpiChanged(ref msg);
                    break;
            }

            if(handled)
                return;
            base.WndProc(ref msg);
            CodedUIMessagesHandler.ProcessCodedUIMessage(ref msg, this);
        }

        bool OnWmCreate(ref Message msg) {
            // Passes the control's corner preference to DWM, so the overlay's corners match the
            // control it covers.
            if(ControlHwndWindowCornerMode != WindowCornerMode.Default)
                NativeMethods.DwmSetWindowAttributeInt(Handle, NativeVista.DWMWINDOWATTRIBUTE.DWMWA_WINDOW_CORNER_PREFERENCE, (int)ControlHwndWindowCornerMode);
            return true;
        }

        bool OnWmSetCursor(ref Message msg) {
            if(IsCustomCursorSpecified) {
                SetCursorCore(Cursor);
                return true;
            }
            return false;
        }


        /// <summary>
        /// Returns false so base still handles the message. The next read of SkinProperties reloads
        /// the colors and the image and recomputes the default size from the current Bounds.
        /// </summary>
        bool OnWmDpiChanged(ref Message msg) {
            if(this.skinPropertiesCache.IsValueCreated)
                this.skinPropertiesCache.Value.Dispose();
            this.skinPropertiesCache.SetDirty();
            return false;
        }
        protected virtual void SetCursorCore(Cursor cursor) {
            NativeMethods.SetCursor(cursor.Handle);
        }

        /// <summary>
        /// When LockZOrder is set, SWP_NOZORDER keeps the current stacking order when the window is
        /// positioned.
        /// </summary>
        protected override int CalculateFlags() {
            int flags = base.CalculateFlags();
            if(LockZOrder) {
                flags |= SWP_NOZORDER;
            }
            return flags;
        }

        /// <summary>
        /// Answers every hit test with 0 (HTNOWHERE), so the overlay claims no point as its own
        /// area.
        /// </summary>
        protected override void NCHitTest(ref Message msg) {
            msg.Result = new IntPtr(0);
        }

        internal bool CheckCustomHandlers(ref Message msg) {
            IOverlayWindowPainter customPainter = ViewInfo.CustomPainter;
            return (customPainter != null && customPainter.ProcessMessage(ref msg));
        }

        /// <summary>
        /// Stops a running fade-in first, so it cannot keep raising Alpha while the fade-out lowers
        /// it. The fade-out starts from the current Alpha, which may be below the target opacity if
        /// the fade-in was cut short.
        /// </summary>
        protected virtual void ProcessQuit() {
            if(this.FadeInAnimationHelper.IsRun)
                this.FadeInAnimationHelper.Stop();
            if(ViewInfo.FadeOut)
                DoFadeOut();
            else
                this.CloseCore();
        }

        protected virtual OverlayLayeredWindowPainter CreatePainter() => new OverlayLayeredWindowPainter();
        protected virtual OverlayLayeredWindowViewInfo CreateViewInfo() => new OverlayLayeredWindowViewInfo(this);
        protected virtual PropertyAnimationHelper CreateFadeInAnimationHelper() => new PropertyAnimationHelper(SetAlphaCore, null, null);
        protected virtual PropertyAnimationHelper CreateFadeOutAnimationHelper() => new PropertyAnimationHelper(SetAlphaCore, OnFadeOutFinished, null);
        /// <summary>
        /// Built with the current Bounds and DirectX choice, which decide the default image size
        /// and its parity.
        /// </summary>
        protected virtual IOverlaySkinPropertiesLoader CreateSkinPropertiesLoader() => new DefaultOverlaySkinPropertiesLoader(this.loadingElement, this.defaultForeColor, Bounds, this.options, this.UseDirectXCore);
        protected void SetAlphaCore(double value) {
            Alpha = ControlExtensions.MathRound(value);
        }
        protected void OnFadeOutFinished() {
            CloseCore();
        }
        /// <summary>
        /// Ends RunMessageLoop by posting WM_QUIT to the thread that ran Show.
        /// </summary>
        protected virtual void CloseCore() {
            DevExpress.Utils.Drawing.Helpers.NativeMethods.PostThreadMessage(threadID, (int)DevExpress.Utils.Drawing.Helpers.NativeMethods.WindowMesages.WM_QUIT);
        }

        protected override CreateParams CreateParams {
            get {
                CreateParams result = base.CreateParams;
                // A tool window is kept off the taskbar.
                result.ExStyle |= WS_EX_TOOLWINDOW;
                return result;
            }
        }
        protected override bool AllowSafeSize {
            get {
                return true;
            }
        }
        /// <summary>
        /// Supplies TopWindowHwnd as the window the overlay is placed after when it is positioned.
        /// </summary>
        protected override IntPtr hWndInsertAfter {
            get {
                return this.topWindowHwnd;
            }
        }

        protected override bool UseDirectXPaint {
            get { return UseDirectXCore; }
        }
        protected override bool ShouldUpdateDirectXOnResize {
            get {
                return false;
            }
        }

        /// <summary>
        /// An explicit options value wins, and a null one falls back to the global DirectX setting.
        /// </summary>
        protected internal bool UseDirectXCore {
            get { return Options.UseDirectX.GetValueOrDefault(UseDirectXDefault); }
        }

        protected virtual bool UseDirectXDefault {
            get { return DirectXProvider.UseDirectXPaint == DefaultBoolean.True; }
        }

        #region Update
        /// <summary>
        /// The layout is recalculated on every update, but drawing is skipped while the window
        /// lacks a positive width and height.
        /// </summary>
        protected override void UpdateCore() {
            ViewInfo.CalcViewInfo();
            if(CanUpdateCore())
                base.UpdateCore();
        }
        bool CanUpdateCore() {
            if(Width <= 0 || Height <= 0)
                return false;
            return true;
        }

        protected override void UpdateDirectXLayeredWindow(DirectXPaint dxPaint) {
            // The cache is scaled by the window's DPI value, so drawn sizes follow it.
            using(GraphicsCache cache = new GraphicsCache(null, ScaleHelper.CreateScaleHelperByDPI(DPI))) {
                cache.EnableDirectXPaint(dxPaint);
                DrawCore(cache);
            }
        }
        protected override void DrawCore(GraphicsCache cache) {
            OverlayLayeredWindowObjectInfoArgs drawArgs = new OverlayLayeredWindowObjectInfoArgs(cache, ViewInfo.Bounds, ViewInfo, AnimationHelper);
            Painter.Draw(drawArgs);
        }
        #endregion
        protected virtual void DoFadeIn() {
            // Raises Alpha from 0 to ViewInfo.Opacity through SetAlphaCore; this helper has no
            // finish callback.
            FadeInAnimationHelper.Start(0, this.ViewInfo.Opacity, 5, 10);
        }
        protected virtual void DoFadeOut() {
            // Its finish callback, OnFadeOutFinished, posts WM_QUIT, so the loop ends only after
            // the fade completes.
            FadeOutAnimationHelper.Start(Alpha, 0, 5, 10);
        }
        protected internal OverlayLayeredWindowPainter Painter => this.painter;
        protected internal OverlayLayeredWindowViewInfo ViewInfo => this.viewInfo;
        protected internal IOverlayWindowOptions Options => this.options;
        protected internal OverlaySkinProperties SkinProperties => this.skinPropertiesCache.Value;
        protected internal IOverlayWindowExecutionContext ExecutionContext => this.executionContext;
        protected internal OverlayAnimationHelperBase AnimationHelper => this.animationHelper;
        protected internal PropertyAnimationHelper FadeInAnimationHelper => this.fadeInAnimationHelper;
        protected internal PropertyAnimationHelper FadeOutAnimationHelper => this.fadeOutAnimationHelper;
        /// <summary>
        /// Hides the window first, then disposes the animations, the view info (which disposes a
        /// custom painter from the options) and the cached skin properties before base cleanup.
        /// </summary>
        protected override void OnDisposing() {
            if(this.IsVisible)
                Hide();
            this.AnimationHelper.Dispose();
            this.FadeInAnimationHelper.Dispose();
            this.FadeOutAnimationHelper.Dispose();
            this.ViewInfo.Dispose();
            DisposeHelper.Dispose(ref this.skinPropertiesCache);
            base.OnDisposing();
        }

        protected override void OnShown() {
            base.OnShown();
            // The stored rectangle is in screen coordinates and is converted to client coordinates
            // now that the handle exists. It is written to the regionRect field directly, which
            // skips the setter's clamp, and then cleared so it applies only once.
            if(startupRegionRect.HasValue) {
                startupRegionRect = OverlayHelper.ScreenToClient(Handle, startupRegionRect.Value);
                if(startupRegionRect != null) {
                    OverlayHelper.SetRectRegion(Handle, regionRect = startupRegionRect.Value);
                }

                startupRegionRect = null;
            }

        }
    }
}
