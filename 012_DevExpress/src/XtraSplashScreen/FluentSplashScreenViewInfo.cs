/*
 * Lays out and paints the fluent splash screen. Calculate must run before drawing. It first clears
 * the stored rectangles and cached appearances, then centres the title, subtitle and loading
 * block, places the logo at top centre and pins the two footers to the bottom corners. When it
 * finishes it sets IsReady. Text falls back to application info whenever an option is null.
 * FluentSplashScreenPainter then draws each element into the rectangle the view info stored,
 * reading both the cache and the view info from FluentSplashScreenObjectInfoArgs.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Skins.Info;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Html;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Taskbar.Core;

namespace DevExpress.XtraSplashScreen
{
    public class FluentSplashScreenViewInfo
    {
        readonly FluentSplashScreen splashScreen;

        /// <summary>
        /// Shared, static default appearances, used as the fallback layer under each option
        /// appearance when a paint appearance is built.
        /// </summary>
        static FrozenAppearance DefaultAppearanceTitle = new FrozenAppearance();
        static FrozenAppearance DefaultAppearanceSubtitle = new FrozenAppearance();
        static FrozenAppearance DefaultAppearanceLeftFooter = new FrozenAppearance();
        static FrozenAppearance DefaultAppearanceRightFooter = new FrozenAppearance();

        static string DefaultTitle { get { return SplashScreenApplicationInfo.Title; } }
        static string DefaultSubtitle { get { return SplashScreenApplicationInfo.Company; } }
        static string DefaultLeftFooter { get { return SplashScreenApplicationInfo.Copyright; } }
        static string DefaultRightFooter { get { return SplashScreenApplicationInfo.Version; } }

        /// <summary>
        /// One static font instance is shared by all four defaults, sized from AppearanceObject's
        /// default font; FontSizeDelta then enlarges it by 12 for the title, 6 for the subtitle and
        /// 1 for each footer.
        /// </summary>
        static Font SegoeUIFont = new Font("Segoe UI", AppearanceObject.DefaultFont.Size);
        static Color DefaultForeColor = Color.White;
        /// <summary>
        /// Footers are drawn in half-transparent white, alpha 128.
        /// </summary>
        static Color DefaultDisabledForeColor = Color.FromArgb(128, 255, 255, 255);

        /// <summary>
        /// Title and subtitle are centred, wrap and trim with an ellipsis; footers wrap and trim
        /// but keep the default horizontal alignment.
        /// </summary>
        static FluentSplashScreenViewInfo() {
            DefaultAppearanceTitle.FontSizeDelta = 12;
            DefaultAppearanceTitle.Font = SegoeUIFont;
            DefaultAppearanceTitle.ForeColor = DefaultForeColor;
            DefaultAppearanceTitle.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            DefaultAppearanceTitle.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            DefaultAppearanceTitle.TextOptions.Trimming = Trimming.EllipsisCharacter;

            DefaultAppearanceSubtitle.FontSizeDelta = 6;
            DefaultAppearanceSubtitle.Font = SegoeUIFont;
            DefaultAppearanceSubtitle.ForeColor = DefaultForeColor;
            DefaultAppearanceSubtitle.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center;
            DefaultAppearanceSubtitle.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            DefaultAppearanceSubtitle.TextOptions.Trimming = Trimming.EllipsisCharacter;

            DefaultAppearanceLeftFooter.Font = SegoeUIFont;
            DefaultAppearanceLeftFooter.FontSizeDelta = 1;
            DefaultAppearanceLeftFooter.ForeColor = DefaultDisabledForeColor;
            DefaultAppearanceLeftFooter.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            DefaultAppearanceLeftFooter.TextOptions.Trimming = Trimming.EllipsisCharacter;

            DefaultAppearanceRightFooter.Font = SegoeUIFont;
            DefaultAppearanceRightFooter.FontSizeDelta = 1;
            DefaultAppearanceRightFooter.ForeColor = DefaultDisabledForeColor;
            DefaultAppearanceRightFooter.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap;
            DefaultAppearanceRightFooter.TextOptions.Trimming = Trimming.EllipsisCharacter;
        }
        public FluentSplashScreenViewInfo(FluentSplashScreen splashScreen) {
            this.splashScreen = splashScreen;
        }

        /// <summary>
        /// Set by Calculate when it finishes; Reset does not clear it.
        /// </summary>
        public bool IsReady { get; set; }

        FluentSplashScreenOptions Options { get { return splashScreen.Options; } }

        /// <summary>
        /// Reads the splash screen's current client rectangle on each access, so the layout
        /// reflects the size at the time Calculate runs.
        /// </summary>
        public Rectangle Bounds { get { return splashScreen.ClientRectangle; } }
        public string Title {
            get {
                // Only null falls back to the application title; an empty string is kept and shows
                // nothing.
                if(splashScreen.Options.Title != null)
                    return splashScreen.Options.Title;
                return DefaultTitle;
            }
        }
        public string Subtitle {
            get {
                if(splashScreen.Options.Subtitle != null)
                    return splashScreen.Options.Subtitle;
                return DefaultSubtitle;
            }
        }
        public string LeftFooter {
            get {
                if(splashScreen.Options.LeftFooter != null)
                    return splashScreen.Options.LeftFooter;
                return DefaultLeftFooter;
            }
        }
        public string RightFooter {
            get {
                if(splashScreen.Options.RightFooter != null)
                    return splashScreen.Options.RightFooter;
                return DefaultRightFooter;
            }
        }
        public FluentLoadingAnimator Animator { get { return splashScreen.Animator; } }
        /// <summary>
        /// For FluentPointAnimator this size is derived from the dot count, dot size and padding
        /// rather than from an image.
        /// </summary>
        public Size LoadingIndicatorSize { get { return Animator.AnimationSize; } }

        public Rectangle TitleBounds { get; set; }
        public Rectangle SubtitleBounds { get; set; }
        public Rectangle LoadingIndicatorBounds { get; set; }
        public Rectangle LogoBounds { get; set; }
        public Rectangle LeftFooterBounds { get; set; }
        public Rectangle RightFooterBounds { get; set; }

        AppearanceObject paintAppearanceTitle;
        public AppearanceObject PaintAppearanceTitle {
            get {
                // Created lazily from the current options; Reset nulls the cache so the next
                // Calculate picks up changed options.
                if(paintAppearanceTitle == null)
                    paintAppearanceTitle = new AppearanceObject(Options.AppearanceTitle, DefaultAppearanceTitle);
                return paintAppearanceTitle;
            }
        }
        AppearanceObject paintAppearanceSubtitle;
        public AppearanceObject PaintAppearanceSubtitle {
            get {
                if(paintAppearanceSubtitle == null)
                    paintAppearanceSubtitle = new AppearanceObject(Options.AppearanceSubtitle, DefaultAppearanceSubtitle);
                return paintAppearanceSubtitle;
            }
        }
        AppearanceObject paintAppearanceLeftFooter;
        public AppearanceObject PaintAppearanceLeftFooter {
            get {
                if(paintAppearanceLeftFooter == null)
                    paintAppearanceLeftFooter = new AppearanceObject(Options.AppearanceLeftFooter, DefaultAppearanceLeftFooter);
                return paintAppearanceLeftFooter;
            }
        }
        AppearanceObject paintAppearanceRightFooter;
        public AppearanceObject PaintAppearanceRightFooter {
            get {
                if(paintAppearanceRightFooter == null)
                    paintAppearanceRightFooter = new AppearanceObject(Options.AppearanceRightFooter, DefaultAppearanceRightFooter);
                return paintAppearanceRightFooter;
            }
        }

        /// <summary>
        /// The image options are forced to the cache's scale factor only while the image is
        /// fetched, and the change is disposed afterwards; both layout and drawing call this.
        /// </summary>
        public Image GetLogoImage(GraphicsCache cache) {
            using(var forcedImageDpiChange = SafeForcedImageOptionsDpiChange.Create(Options.LogoImageOptions, cache.ScaleFactor)) {
                return Options.LogoImageOptions.GetImage(splashScreen.LookAndFeel, ObjectState.Normal);
            }
        }

        /// <summary>
        /// Reset runs first so that elements skipped below, such as a missing logo, keep empty
        /// bounds instead of stale ones.
        /// </summary>
        public void Calculate(GraphicsCache cache) {
            Reset();
            CalculateTitleAndLoading(cache);
            CalculateLogoImageBounds(cache);
            CalculateLeftFooterAndRightFooter(cache);
            IsReady = true;
        }
        void CalculateLeftFooterAndRightFooter(GraphicsCache cache) {
            // Both paddings are scaled by DPI: 30 below each footer and 40 beside it.
            int verticalPadding = cache.ScaleDPI.ScaleVertical(30);
            int horizontalPadding = cache.ScaleDPI.ScaleVertical(40);
            // Each footer may use at most half the client width, so the two footers fit side by
            // side.
            Size leftSize = PaintAppearanceLeftFooter.CalcTextSizeInt(cache, LeftFooter, Bounds.Width / 2);
            Size newLeftFooterSize = Size.Add(leftSize, new Size(horizontalPadding, verticalPadding));
            // A padded box is pinned to the bottom-left corner and the text to that box's
            // top-right. For example, with a 600x400 client, text 100x20 and padding 40x30, the
            // box is 140x50 at (0,350) and the text sits at (40,350).
            Rectangle leftFooterClientBounds = ImageLayoutHelper.GetImageBounds(Bounds, newLeftFooterSize, ImageLayoutMode.BottomLeft);
            LeftFooterBounds = ImageLayoutHelper.GetImageBounds(leftFooterClientBounds, leftSize, ImageLayoutMode.TopRight);

            Size rightSize = PaintAppearanceRightFooter.CalcTextSizeInt(cache, RightFooter, Bounds.Width / 2);
            Size newRightFooterSize = Size.Add(rightSize, new Size(horizontalPadding, verticalPadding));
            // Mirror of the left footer: the box sits bottom-right and the text top-left inside
            // it, leaving the padding to its right and below.
            Rectangle rightFooterClientBounds = ImageLayoutHelper.GetImageBounds(Bounds, newRightFooterSize, ImageLayoutMode.BottomRight);
            RightFooterBounds = ImageLayoutHelper.GetImageBounds(rightFooterClientBounds, rightSize, ImageLayoutMode.TopLeft);
        }
        void CalculateTitleAndLoading(GraphicsCache cache) {
            int paddingHorz = cache.ScaleDPI.ScaleHorizontal(40);
            // The text width is limited to the client width minus 40 scaled pixels on each side.
            Size titleSize = PaintAppearanceTitle.CalcTextSizeInt(cache, Title, Bounds.Width - (2 * paddingHorz));
            // Height is capped at two default lines, and longer text is trimmed by the ellipsis
            // setting.
            titleSize.Height = Math.Min(PaintAppearanceTitle.CalcDefaultTextSize(cache).Height * 2, titleSize.Height);
            Size subtitleSize = PaintAppearanceSubtitle.CalcTextSizeInt(cache, Subtitle, Bounds.Width - (2 * paddingHorz));
            subtitleSize.Height = Math.Min(PaintAppearanceSubtitle.CalcDefaultTextSize(cache).Height * 2, subtitleSize.Height);
            int subtitlePadding = cache.ScaleDPI.ScaleVertical(6);
            int loadingPadding = cache.ScaleDPI.ScaleVertical(40);

            // The title stacks over the subtitle with a 6-pixel gap, for example 200x40 and 150x20
            // giving a 200x66 block.
            Size titleAndSubtitleSize = new Size(Math.Max(titleSize.Width, subtitleSize.Width), titleSize.Height + subtitlePadding + subtitleSize.Height);
            // The text block sits over the indicator with a 40-pixel gap, for example 200x66 and a
            // 32x8 indicator giving 200x114, and the whole is centred in the client area.
            Size contentSize = new Size(Math.Max(titleAndSubtitleSize.Width, LoadingIndicatorSize.Width), titleAndSubtitleSize.Height + loadingPadding + LoadingIndicatorSize.Height);
            Rectangle contentRect = ImageLayoutHelper.GetImageBounds(Bounds, contentSize, ImageLayoutMode.MiddleCenter);
            Rectangle titleAndSubtitleRect = ImageLayoutHelper.GetImageBounds(contentRect, titleAndSubtitleSize, ImageLayoutMode.TopCenter);
            // Both texts are centred horizontally, the title at the top of the text block and the
            // subtitle at its bottom.
            TitleBounds = ImageLayoutHelper.GetImageBounds(titleAndSubtitleRect, titleSize, ImageLayoutMode.TopCenter);
            SubtitleBounds = ImageLayoutHelper.GetImageBounds(titleAndSubtitleRect, subtitleSize, ImageLayoutMode.BottomCenter);

            LoadingIndicatorBounds = ImageLayoutHelper.GetImageBounds(contentRect, LoadingIndicatorSize, ImageLayoutMode.BottomCenter);
        }
        void CalculateLogoImageBounds(GraphicsCache cache) {
            int verticalPadding = cache.ScaleDPI.ScaleVertical(30);

            Image logo = GetLogoImage(cache);
            // Without a logo, LogoBounds keeps the empty rectangle set by Reset.
            if(logo == null) return;
            // The logo sits at the bottom of a top-centred box that is 30 scaled pixels taller,
            // leaving that gap above it.
            Size logoAndPaddingSize = new Size(logo.Width, logo.Height + verticalPadding);
            Rectangle verticalRect = ImageLayoutHelper.GetImageBounds(Bounds, logoAndPaddingSize, ImageLayoutMode.TopCenter);
            LogoBounds = ImageLayoutHelper.GetImageBounds(verticalRect, logo.Size, ImageLayoutMode.BottomCenter);
        }
       
        /// <summary>
        /// Clears every element rectangle and the four cached paint appearances; IsReady is left as
        /// it was.
        /// </summary>
        protected void Reset() {
            LoadingIndicatorBounds = LogoBounds = LeftFooterBounds = RightFooterBounds = SubtitleBounds = TitleBounds = Rectangle.Empty;
            paintAppearanceTitle = null;
            paintAppearanceSubtitle = null;
            paintAppearanceLeftFooter = null;
            paintAppearanceRightFooter = null;
        }
    }

    /// <summary>
    /// Carries the graphics cache and the view info together into each painter method.
    /// </summary>
    public class FluentSplashScreenObjectInfoArgs {
        readonly GraphicsCache cache;
        readonly FluentSplashScreenViewInfo viewInfo;
        public FluentSplashScreenObjectInfoArgs(GraphicsCache cache, FluentSplashScreenViewInfo viewInfo) {
            this.viewInfo = viewInfo;
            this.cache = cache;
        }

        public GraphicsCache Cache { get { return cache; } }
        public FluentSplashScreenViewInfo ViewInfo { get { return viewInfo; } }
    }

    public class FluentSplashScreenPainter {
        /// <summary>
        /// The loading indicator is drawn last, after the texts and the logo; for
        /// FluentPointAnimator the first call only starts the animation.
        /// </summary>
        public void DrawObject(FluentSplashScreenObjectInfoArgs args) {
            DrawTitle(args);
            DrawSubTitle(args);
            DrawLeftFooter(args);
            DrawRightFooter(args);
            DrawLogo(args);
            DrawLoading(args);
        }
        protected internal void DrawRightFooter(FluentSplashScreenObjectInfoArgs args) {
            args.ViewInfo.PaintAppearanceRightFooter.DrawString(args.Cache, args.ViewInfo.RightFooter, args.ViewInfo.RightFooterBounds);
        }
        protected internal void DrawLeftFooter(FluentSplashScreenObjectInfoArgs args) {
            args.ViewInfo.PaintAppearanceLeftFooter.DrawString(args.Cache, args.ViewInfo.LeftFooter, args.ViewInfo.LeftFooterBounds);
        }
        protected internal void DrawLogo(FluentSplashScreenObjectInfoArgs args) {
            // The logo is fetched again at draw time at the cache's scale; a null image skips
            // drawing.
            Image img = args.ViewInfo.GetLogoImage(args.Cache);
            if(img == null) return;
            args.Cache.DrawImage(img, args.ViewInfo.LogoBounds);
        }
        protected internal void DrawLoading(FluentSplashScreenObjectInfoArgs args) {
            args.ViewInfo.Animator.DrawAnimatedItem(args.Cache, args.ViewInfo.LoadingIndicatorBounds);
        }
        protected internal void DrawTitle(FluentSplashScreenObjectInfoArgs args) {
            args.ViewInfo.PaintAppearanceTitle.DrawString(args.Cache, args.ViewInfo.Title, args.ViewInfo.TitleBounds);
        }
        protected internal void DrawSubTitle(FluentSplashScreenObjectInfoArgs args) {
            args.ViewInfo.PaintAppearanceSubtitle.DrawString(args.Cache, args.ViewInfo.Subtitle, args.ViewInfo.SubtitleBounds);
        }
    }
}
