/*
 * Event arguments for custom-drawing a fluent splash screen. They carry the screen, its view info,
 * the graphics cache and the bounds, plus one delegate per element for default drawing. A handler
 * can therefore paint some elements itself and hand the rest to the default painter. The delegates
 * are supplied by SetDefaultDrawMethods after construction; until then every DefaultDraw* call
 * does nothing.
 */
using System.ComponentModel;
using System.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Drawing;

namespace DevExpress.XtraSplashScreen {
    public class FluentSplashScreenCustomDrawEventArgs : BaseEditCustomDrawArgs {
        Rectangle bounds;
        FluentSplashScreen splashScreen;
        FluentSplashScreenViewInfo viewInfo;

        System.Windows.Forms.MethodInvoker defaultDrawTitle;
        System.Windows.Forms.MethodInvoker defaultDrawSubtitle;
        System.Windows.Forms.MethodInvoker defaultDrawLeftFooter;
        System.Windows.Forms.MethodInvoker defaultDrawRightFooter;
        System.Windows.Forms.MethodInvoker defaultDrawLogo;
        System.Windows.Forms.MethodInvoker defaultDrawLoading;

        public FluentSplashScreenCustomDrawEventArgs(FluentSplashScreen splashScreen, FluentSplashScreenViewInfo vi, GraphicsCache cache, Rectangle bounds) : base(cache) {
            viewInfo = vi;
            this.bounds = bounds;
            this.splashScreen = splashScreen;
        }
        internal void SetDefaultDrawMethods(System.Windows.Forms.MethodInvoker defaultDraw, System.Windows.Forms.MethodInvoker defaultDrawTitle, System.Windows.Forms.MethodInvoker defaultDrawSubtitle, 
            System.Windows.Forms.MethodInvoker defaultDrawLeftFooter, System.Windows.Forms.MethodInvoker defaultDrawRightFooter, System.Windows.Forms.MethodInvoker defaultDrawLogo, 
            System.Windows.Forms.MethodInvoker defaultDrawLoading) {
            // The whole-screen default draw is passed to the base class wrapped in a lambda that
            // ignores its argument.
            SetDefaultDraw((x) => { defaultDraw(); });
            this.defaultDrawLoading = defaultDrawLoading;
            this.defaultDrawLogo = defaultDrawLogo;
            this.defaultDrawRightFooter = defaultDrawRightFooter;
            this.defaultDrawLeftFooter = defaultDrawLeftFooter;
            this.defaultDrawSubtitle = defaultDrawSubtitle;
            this.defaultDrawTitle = defaultDrawTitle;
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public FluentSplashScreen SplashScreen { get { return splashScreen; } }
        public FluentSplashScreenViewInfo ViewInfo { get { return viewInfo; } }
        public Rectangle Bounds { get { return bounds; } }
        /// <summary>
        /// The null check makes a call made before SetDefaultDrawMethods harmless.
        /// </summary>
        public void DefaultDrawTitle() {
            if(defaultDrawTitle != null) defaultDrawTitle();
        }
        public void DefaultDrawSubtitle() {
            if(defaultDrawSubtitle != null) defaultDrawSubtitle();
        }
        public void DefaultDrawLeftFooter() {
            if(defaultDrawLeftFooter != null) defaultDrawLeftFooter();
        }
        public void DefaultDrawRightFooter() {
            if(defaultDrawRightFooter != null) defaultDrawRightFooter();
        }
        public void DefaultDrawLogo() {
            if(defaultDrawLogo != null) defaultDrawLogo();
        }
        public void DefaultDrawLoading() {
            if(defaultDrawLoading != null) defaultDrawLoading();
        }

        /// <summary>
        /// HTML painting reuses this event's cache and bounds with the splash screen's look and
        /// feel.
        /// </summary>
        protected override DxHtmlPainterArgs ToHtmlPainterArgs() {
            DxHtmlPainterArgs args = new DxHtmlPainterArgs(); ;
            args.Cache = Cache;
            args.Bounds = Bounds;
            args.LookAndFeel = SplashScreen.LookAndFeel;
            return args;
        }
    }
}
