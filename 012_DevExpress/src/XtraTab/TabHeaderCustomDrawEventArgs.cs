/*
 * Carries everything a custom-draw handler needs to paint one tab header: the graphics cache, the
 * painter, the control's draw arguments, and the view info for the header's row and page. The
 * owner installs fallback drawing delegates through SetDefaultDrawMethods. A handler can then call
 * DefaultDraw for the whole header, or call individual parts (background, text, buttons, image)
 * and draw the rest itself. DrawHtml renders an HTML template into the header instead. It builds
 * painter arguments from the header's bounds, appearance and hot, active or disabled state.
 */
namespace DevExpress.XtraTab {
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Html;
    using DevExpress.XtraTab;
    using DevExpress.XtraTab.Drawing;
    using DevExpress.XtraTab.ViewInfo;

    public class TabHeaderCustomDrawEventArgs : EventArgs {
        private GraphicsCache cache;
        private BaseTabPainter painter;
        private TabDrawArgs controlInfo;
        private BaseTabRowViewInfo tabHeaderRowInfo;
        private BaseTabPageViewInfo tabHeaderInfo;
        /// <summary>
        /// Starts false. DefaultDraw sets it to true, so it also records whether the full default
        /// drawing has already run.
        /// </summary>
        private bool handled;
        /// <summary>
        /// These delegates stay null until SetDefaultDrawMethods is called. Each matching
        /// DefaultDraw* method silently does nothing while its delegate is null.
        /// </summary>
        private Action<TabHeaderCustomDrawEventArgs> defaultDraw;
        private Action<TabHeaderCustomDrawEventArgs> defaultDrawBackground;
        private Action<TabHeaderCustomDrawEventArgs> defaultDrawText;
        private Action<TabHeaderCustomDrawEventArgs> defaultDrawButtons;
        private Action<TabHeaderCustomDrawEventArgs> defaultDrawImage;
        public TabHeaderCustomDrawEventArgs(GraphicsCache cache, BaseTabPainter painter, TabDrawArgs controlInfo, BaseTabRowViewInfo tabHeaderRowInfo, BaseTabPageViewInfo tabHeaderInfo) {
            this.cache = cache;
            this.painter = painter;
            this.controlInfo = controlInfo;
            this.tabHeaderRowInfo = tabHeaderRowInfo;
            this.tabHeaderInfo = tabHeaderInfo;
            this.handled = false;
        }
        public bool Handled {
            get { return this.handled; }
            set { this.handled = value; }
        }
        public GraphicsCache Cache { get { return this.cache; } }
        public BaseTabPainter Painter { get { return this.painter; } }
        public TabDrawArgs ControlInfo { get { return this.controlInfo; } }
        public BaseTabRowViewInfo TabHeaderRowInfo { get { return tabHeaderRowInfo; } }
        public BaseTabPageViewInfo TabHeaderInfo { get { return this.tabHeaderInfo; } }
        [EditorBrowsable(EditorBrowsableState.Never)]
        public Graphics Graphics { get { return Cache.Graphics; } }
        /// <summary>
        /// Taken from the page view info, so it is the single header's rectangle, not the row's.
        /// </summary>
        public Rectangle Bounds { get { return TabHeaderInfo.Bounds; } }
        internal void SetDefaultDrawMethods(
            Action<TabHeaderCustomDrawEventArgs> defaultDraw,
            Action<TabHeaderCustomDrawEventArgs> defaultDrawBackground,
            Action<TabHeaderCustomDrawEventArgs> defaultDrawText,
            Action<TabHeaderCustomDrawEventArgs> defaultDrawButtons,
            Action<TabHeaderCustomDrawEventArgs> defaultDrawImage
        ) {
            this.defaultDraw = defaultDraw;
            this.defaultDrawBackground = defaultDrawBackground;
            this.defaultDrawText = defaultDrawText;
            this.defaultDrawButtons = defaultDrawButtons;
            this.defaultDrawImage = defaultDrawImage;
        }
        /// <summary>
        /// Runs the full default drawing at most once. If Handled is already true, because the
        /// handler set it or DefaultDraw ran earlier, nothing happens. Handled is set before the
        /// delegate is invoked, so a repeated call from inside that drawing is skipped too. The
        /// part methods below neither check nor change Handled.
        /// </summary>
        public void DefaultDraw() {
            if(defaultDraw != null && !Handled) {
                this.Handled = true;
                defaultDraw(this);
            }
        }
        public void DefaultDrawBackground() {
            if(defaultDrawBackground != null)
                defaultDrawBackground(this);
        }
        public void DefaultDrawText() {
            if(defaultDrawText != null)
                defaultDrawText(this);
        }
        public void DefaultDrawButtons() {
            if(defaultDrawButtons != null)
                defaultDrawButtons(this);
        }
        public void DefaultDrawImage() {
            if(defaultDrawImage != null)
                defaultDrawImage(this);
        }
        /// <summary>
        /// Same as the overload below with no painter context.
        /// </summary>
        public void DrawHtml(HtmlTemplate template, Action<DxHtmlPainterArgs> setupArgs = null) {
            DrawHtml(template, context: null, setupArgs);
        }
        /// <summary>
        /// Fresh arguments are built on every call, and setupArgs may overwrite any of them before
        /// the shared default painter draws.
        /// </summary>
        public void DrawHtml(HtmlTemplate template, DxHtmlPainterContext context, Action<DxHtmlPainterArgs> setupArgs = null) {
            DxHtmlPainterArgs args = ToHtmlPainterArgs();
            if(setupArgs != null)
                setupArgs(args);
            DxHtmlPainter.Default.Draw(template, args, context);
        }
        /// <summary>
        /// Example: a header that is both hot and active gets State = IsHover | IsActive. Disabled
        /// is tested as a bit mask, so any other PageState flags don't affect it. When the view
        /// info has no tab control, LookAndFeel and HtmlImages are left unset.
        /// </summary>
        protected virtual DxHtmlPainterArgs ToHtmlPainterArgs() {
            DxHtmlPainterArgs args = new DxHtmlPainterArgs();
            args.Cache = Cache;
            args.Bounds = Bounds;
            args.Appearance = TabHeaderInfo.PaintAppearance;
            IXtraTab tabControl = ControlInfo.ViewInfo.TabControl;
            if(tabControl != null) {
                args.LookAndFeel = tabControl.LookAndFeel;
                args.HtmlImages = tabControl.Images;
            }
            if(TabHeaderInfo.IsHotState)
                args.State |= DxHtmlRootElementState.IsHover;
            if(TabHeaderInfo.IsActiveState)
                args.State |= DxHtmlRootElementState.IsActive;
            if((TabHeaderInfo.PageState & ObjectState.Disabled) == ObjectState.Disabled)
                args.State |= DxHtmlRootElementState.IsDisabled;
            return args;
        }
    }
}
