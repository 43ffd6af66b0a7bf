/*
 * Computes the size and layout of one content block of a step progress bar item and supplies what
 * is needed to paint and hit-test it. A block is an optional image stacked above a caption and a
 * description. CalcBestSize or CalcMinSize measures the text through a per-text worker and stores
 * the best sizes. CalcViewInfo then places the image, caption and description top to bottom inside
 * the given bounds. The workers start as EmptyTextWorker, and PrecalcViewInfo replaces them with
 * HTML or plain workers, so it must run before measuring or every text measures as empty. The
 * paint appearance is merged lazily from several layers and is rebuilt only after
 * SetAppearanceDirty.
 */
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Text;
using DevExpress.Utils.Text.Internal;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Helpers;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ViewInfo {
    /// <summary>
    /// Holds the measured sizes and placed rectangles of a block, and acts as the image provider
    /// for HTML text in the caption and description.
    /// </summary>
    public class StepProgressBarItemContentBlockViewInfo : IStringSvgImageProvider, IStringImageProvider {
        readonly StepProgressBarItemContentBlock block;
        Rectangle bounds;
        Size bestSize;
        Size minSize;
        Rectangle captionBounds;
        Size captionBestSize;
        Rectangle descriptionBounds;
        Size descriptionBestSize;
        Rectangle imageBounds;
        Size imageBestSize;
        /// <summary>
        /// Created once and merged again in place whenever paintAppearanceDirty is set, so
        /// references handed out by PaintAppearance stay the same object.
        /// </summary>
        readonly StepProgressBarContentBlockAppearance paintAppearance;
        bool paintAppearanceDirty;
        /// <summary>
        /// Each worker serves as both the measuring strategy and the paint proxy for its text, so
        /// measuring and drawing stay consistent.
        /// </summary>
        BaseTextWorker captionTextWorker;
        BaseTextWorker descriptionTextWorker;

        public StepProgressBarItemContentBlockViewInfo(StepProgressBarItemContentBlock block) {
            this.block = block;
            bounds = Rectangle.Empty;
            bestSize = Size.Empty;
            minSize = Size.Empty;

            captionBounds = Rectangle.Empty;
            captionBestSize = Size.Empty;

            descriptionBounds = Rectangle.Empty;
            descriptionBestSize = Size.Empty;

            imageBounds = Rectangle.Empty;
            imageBestSize = Size.Empty;

            paintAppearance = CreatePaintAppearance();
            paintAppearanceDirty = true;

            // A single EmptyTextWorker instance is shared by both texts; it holds no per-text
            // state.
            captionTextWorker = descriptionTextWorker = new EmptyTextWorker();
        }
       
        /// <summary>
        /// Placement reads the best sizes stored by the last CalcBestSize or CalcMinSize, so one of
        /// those must run first for the current content.
        /// </summary>
        public virtual void CalcViewInfo(Rectangle bounds) {
            this.bounds = bounds;
            CalcRects();
        }
        /// <summary>
        /// Replacing the workers discards any HTML layouts cached by the previous HtmlTextWorker,
        /// so CalcRects must run again before drawing.
        /// </summary>
        public virtual void PrecalcViewInfo() {
            captionTextWorker = CreateCaptionTextWorker();
            descriptionTextWorker = CreateDescriptionTextWorker();
        }
        /// <summary>
        /// HTML parsing is used only when AllowHtmlText is exactly True; both Default and False
        /// fall through to the plain worker.
        /// </summary>
        private BaseTextWorker CreateCaptionTextWorker() {
            switch(OwnerControl.AllowHtmlText){
                case DefaultBoolean.True:
                    return new HtmlTextWorker(this, i => i.Block.Caption, i => i.GetActualCaptionPaintAppearance(), i => i.CaptionBounds);
                default:
                    return new SimpleTextWorker(this, i => i.Block.Caption, i => i.GetActualCaptionPaintAppearance(), i => i.CaptionBounds);
            }
         }
        private BaseTextWorker CreateDescriptionTextWorker() {
            switch(OwnerControl.AllowHtmlText){
                case DefaultBoolean.True:
                    return new HtmlTextWorker(this, i => i.Block.Description, i => i.GetActualDescriptionPaintAppearance(), i => i.DescriptionBounds);
                default:
                    return new SimpleTextWorker(this, i => i.Block.Description, i => i.GetActualDescriptionPaintAppearance(), i => i.DescriptionBounds);
            }
        }
        /// <summary>
        /// The widths are passed through unchanged to the text workers, while the image size comes
        /// from the block's image options regardless of width.
        /// </summary>
        void CalcContentBestSizes(int availableWidth) {
            this.captionBestSize = CalcCaptionTextSize(availableWidth);
            this.descriptionBestSize = CalcDescriptionTextSize(availableWidth);
            this.imageBestSize = Block.ImageOptions.GetMaxImageSize();
        }
        /// <summary>
        /// Width takes the widest of the three parts; height stacks image, caption and description,
        /// combined with ElementsIndent by StepProgressBarLayoutHelper.ApplyIndent.
        /// </summary>
        Size CalcSizeCore(Size captionSize, Size descriptionSize, Size imageSize) {
            int width = StepProgressBarLayoutHelper.GetMaxSize(captionSize.Width, descriptionSize.Width, imageSize.Width);
            int height = StepProgressBarLayoutHelper.ApplyIndent(ElementsIndent, imageSize.Height, captionSize.Height, descriptionSize.Height);
            return new Size(width, height);
        }
        public Size CalcBestSize() {
            return CalcBestSize(0);
        }
        public Size CalcBestSize(int availableWidth) {
            CalcContentBestSizes(availableWidth);
            bestSize = CalcSizeCore(captionBestSize, descriptionBestSize, imageBestSize);
            return bestSize;
        }
        /// <summary>
        /// Text widths are replaced by zero, so only the image width feeds the width result while
        /// both text heights are kept. With recalculateContentBestSizes false, the heights come
        /// from the last CalcBestSize call and reflect wrapping at that call's width.
        /// </summary>
        public Size CalcMinSize(bool recalculateContentBestSizes = true) {
            if(recalculateContentBestSizes) {
                CalcContentBestSizes(0);
            }
            minSize = CalcSizeCore(new Size(0, captionBestSize.Height), new Size(0, descriptionBestSize.Height), imageBestSize);
            return minSize;
        }
        Size CalcCaptionTextSize(int width) {
            return CalcTextSizeCore(captionTextWorker, width, GetAvailableCaptionPaintAppearances());
        }
        AppearanceObject[] GetAvailableCaptionPaintAppearances() {
            return new AppearanceObject[] { PaintAppearance.CaptionActive, PaintAppearance.CaptionInactive };
        }
        Size CalcDescriptionTextSize(int width) {
            return CalcTextSizeCore(descriptionTextWorker, width, GetAvailableDescriptionPaintAppearances());
        }
        AppearanceObject[] GetAvailableDescriptionPaintAppearances() {
            return new AppearanceObject[] { PaintAppearance.DescriptionActive, PaintAppearance.DescriptionInactive };
        }
        /// <summary>
        /// Text is measured with the active and the inactive appearance together, so the size does
        /// not change when the item switches state. The result is then clamped, and zero means no
        /// limit. For example, a measured width of 180 with MaxTextWidth 150 gives 150, and a
        /// measured width of 40 with MinTextWidth 60 gives 60. The minimum is applied last, so it
        /// wins if it exceeds the maximum. Height is never clamped.
        /// </summary>
        Size CalcTextSizeCore(ITextCalculationStrategy strategy, int width, params AppearanceObject[] appearances) {
            GraphicsCache cache = ItemViewInfo.ControlViewInfo.GInfo.Cache;
            Size size = strategy.CalcTextBestSize(cache, width, appearances);
            StepProgressBarCommonItemOptions options = OwnerControl.ItemOptions;
            if(options.MaxTextWidth != 0)
                size.Width = Math.Min(size.Width, options.MaxTextWidth);
            if(options.MinTextWidth != 0)
                size.Width = Math.Max(size.Width, options.MinTextWidth);
            return size;
        }
        /// <summary>
        /// The order matters: caption placement reads imageBounds, and description placement reads
        /// captionBounds. The workers then measure again against the final rectangles. Their return
        /// values are discarded, but HtmlTextWorker keeps the resulting layouts for Draw and link
        /// lookup.
        /// </summary>
        protected virtual void CalcRects() {
            imageBounds = CalcImageBounds();
            captionBounds = CalcCaptionBounds();
            descriptionBounds = CalcDescriptionBounds();

            GraphicsCache cache = ItemViewInfo.ControlViewInfo.GInfo.Cache;
            captionTextWorker.CalcTextBestSize(cache, captionBounds, GetAvailableCaptionPaintAppearances());
            descriptionTextWorker.CalcTextBestSize(cache, descriptionBounds, GetAvailableDescriptionPaintAppearances());
        }
        /// <summary>
        /// The image keeps its best size, is centered horizontally within Bounds and sits at the
        /// top edge.
        /// </summary>
        protected Rectangle CalcImageBounds() {
            return new Rectangle(new Point(Bounds.GetCenterRect(imageBestSize).X, Bounds.Y), imageBestSize);
        }
        /// <summary>
        /// When an image exists, the caption starts one indent below it. For example, Bounds.Y 10,
        /// image height 32 and indent 4 put the caption at Y 46. The caption always spans the full
        /// block width.
        /// </summary>
        protected Rectangle CalcCaptionBounds() {
            int Y = !imageBestSize.IsEmpty ? imageBounds.Bottom + ElementsIndent : Bounds.Y;
            Point leftTopPoint = new Point(Bounds.X, Y);
            return new Rectangle(leftTopPoint, new Size(Bounds.Width, captionBestSize.Height));
        }
        /// <summary>
        /// If the caption has no size, the description takes the caption's slot, so no empty
        /// caption row or extra indent appears between image and description.
        /// </summary>
        protected Rectangle CalcDescriptionBounds() {
            int Y = captionBounds.Bottom + ElementsIndent;
            if(captionBestSize.IsEmpty) {
                Y = !imageBestSize.IsEmpty ? imageBounds.Bottom + ElementsIndent : Bounds.Y;
            }
            Point leftTopPoint = new Point(Bounds.X, Y);
            return new Rectangle(leftTopPoint, new Size(Bounds.Width, descriptionBestSize.Height));
        }
        /// <summary>
        /// The merge is deferred to the first read after the dirty flag is set, so repeated reads
        /// cost nothing.
        /// </summary>
        public StepProgressBarContentBlockAppearance PaintAppearance {
            get {
                if(paintAppearanceDirty)
                    UpdatePaintAppearance();
                return paintAppearance;
            }
        }
        StepProgressBarContentBlockAppearance CreatePaintAppearance() {
            return new StepProgressBarContentBlockAppearance();
        }
        /// <summary>
        /// Must be called after any contributing appearance or skin changes; otherwise the cached
        /// merge keeps being returned.
        /// </summary>
        internal protected void SetAppearanceDirty() {
            paintAppearanceDirty = true;
        }
        void UpdatePaintAppearance() {
            // The layers are passed in order: the block's own appearance, the item's content block
            // appearance, the first- or second-block appearance, the control-wide one, and finally
            // skin-based defaults. UpdateDefaults then fills what is still unset.
            paintAppearance.Combine(BlockAppearance, Item.Appearance.ContentBlockAppearance, GetAlignmentAppearance(), OwnerControl.Appearances.ItemAppearance.ContentBlockAppearance, CreateAppearanceDefaultInfo());
            paintAppearance.Apply(UpdateDefaults);
            paintAppearanceDirty = false;
        }

        StepProgressBarContentBlockAppearance GetAlignmentAppearance() {
            return IsSecondBlock ? OwnerControl.Appearances.SecondContentBlockAppearance : OwnerControl.Appearances.FirstContentBlockAppearance;
        }
        /// <summary>
        /// Trimming and horizontal alignment are filled only when still Default. RightToLeft is
        /// overwritten every time so it always follows the owner control.
        /// </summary>
        protected virtual void UpdateDefaults(AppearanceObject app) {
            if(app.TextOptions.Trimming == Trimming.Default)
                app.TextOptions.Trimming = Trimming.EllipsisCharacter;
            if(app.TextOptions.HAlignment == HorzAlignment.Default)
                app.TextOptions.HAlignment = GetDefaultTextHAlignment();
            app.TextOptions.RightToLeft = Block.Item.OwnerControl.IsRightToLeft;
        }
        /// <summary>
        /// A horizontal bar centers the text. In other orientations the second block aligns Near
        /// and the first aligns Far.
        /// </summary>
        HorzAlignment GetDefaultTextHAlignment() {
            if(OwnerControl.Orientation == Orientation.Horizontal)
                return HorzAlignment.Center;
            return IsSecondBlock ? HorzAlignment.Near : HorzAlignment.Far;
        }
        /// <summary>
        /// Chooses the active or inactive caption style from the item's current state; used when
        /// drawing HTML text and as the fallback appearance.
        /// </summary>
        internal AppearanceObject GetActualCaptionPaintAppearance() {
            if(!ItemViewInfo.IsActive)
                return PaintAppearance.CaptionInactive;
            return PaintAppearance.CaptionActive;
        }
        AppearanceObject GetActualDescriptionPaintAppearance() {
            if(!ItemViewInfo.IsActive)
                return PaintAppearance.DescriptionInactive;
            return PaintAppearance.DescriptionActive;
        }
        /// <summary>
        /// The names match the CaptionActive, CaptionInactive, DescriptionActive and
        /// DescriptionInactive members read elsewhere in this class. Active and inactive get
        /// identical default font and color, so any difference between them comes from the layers
        /// above.
        /// </summary>
        protected AppearanceDefaultInfo[] CreateAppearanceDefaultInfo() {
            Color captionForeColor = GetCaptionDefaultForeColor();
            Font captionFont = GetCaptionDefaultFont();
            Color descriptionForeColor = GetDescriptionDefaultForeColor();
            Font descriptionFont = GetDescriptionDefaultFont();
            return new AppearanceDefaultInfo[] 
            {
                CreateAppearanceDefaultInfo("CaptionActive", captionFont, captionForeColor),
                CreateAppearanceDefaultInfo("CaptionInactive", captionFont, captionForeColor),
                CreateAppearanceDefaultInfo("DescriptionActive", descriptionFont, descriptionForeColor),
                CreateAppearanceDefaultInfo("DescriptionInactive", descriptionFont, descriptionForeColor)
            };
        }
        AppearanceDefaultInfo CreateAppearanceDefaultInfo(string name, Font font, Color foreColor) {
            return new AppearanceDefaultInfo(name, new AppearanceDefault()
            {
                Font = font,
                ForeColor = foreColor,
            });
        }
        internal Color GetCaptionDefaultForeColor() {
            // Falls back to SystemColors.ControlText when the skin provides no caption color.
            return ItemViewInfo.GetSkinColor(EditorsSkins.OptStepProgressBarItemCaptionColor, SystemColors.ControlText);
        }
        internal Font GetCaptionDefaultFont() {
            // The caption default is the default font enlarged by 2 points, while the description
            // uses the default size.
            float fontSize = AppearanceObject.DefaultFont.Size + 2;
            return CreateDefaultFont(fontSize);
        }
        internal Color GetDescriptionDefaultForeColor() {
            return ItemViewInfo.GetSkinColor(EditorsSkins.OptStepProgressBarItemDescriptionColor, SystemColors.GrayText);
        }
        internal Font GetDescriptionDefaultFont() {
            float fontSize = AppearanceObject.DefaultFont.Size;
            return CreateDefaultFont(fontSize);
        }
        Font CreateDefaultFont(float fontSz) {
            return new Font(AppearanceObject.DefaultFont.FontFamily, fontSz);
        }
        /// <summary>
        /// ContentBlock is set even when nothing inside is hit. The caption is tested before the
        /// description and the description before the image, so the first match decides the hit
        /// test.
        /// </summary>
        internal StepProgressBarHitInfo CalcHitInfo(StepProgressBarHitInfo hitInfo) {
            hitInfo.ContentBlock = this.Block;
            if(hitInfo.ContainsSet(CaptionBounds, StepProgressBarHitTest.Caption))
                return hitInfo;
            if(hitInfo.ContainsSet(DescriptionBounds, StepProgressBarHitTest.Description))
                return hitInfo;
            hitInfo.ContainsSet(ImageBounds, StepProgressBarHitTest.Image);
            return hitInfo;
        }
        /// <summary>
        /// The image depends on the item's current state, so different states can show different
        /// images.
        /// </summary>
        protected internal Image GetActualImage() {
            return Block.ImageOptions.GetImage(Item.State, OwnerControl.LookAndFeel);
        }
        /// <summary>
        /// Each stored rectangle, including the block bounds, is converted with GetRTLRect relative
        /// to ownerBounds. It is meant to run once after placement in right-to-left layout.
        /// </summary>
        internal void RotateRects(Rectangle ownerBounds) {
            bounds = bounds.GetRTLRect(ownerBounds);
            captionBounds = captionBounds.GetRTLRect(ownerBounds);
            descriptionBounds = descriptionBounds.GetRTLRect(ownerBounds);
            imageBounds = imageBounds.GetRTLRect(ownerBounds);
        }
        #region Properties
        public Rectangle Bounds {
            get { return bounds; }
        }
        public Size BestSize {
            get { return bestSize; }
        }
        public Size MinSize {
            get { return minSize; }
        }
        public Rectangle CaptionBounds {
            get { return captionBounds; }
        }
        public Rectangle DescriptionBounds {
            get { return descriptionBounds; }
        }
        public Rectangle ImageBounds {
            get { return imageBounds; }
        }
        /// <summary>
        /// Uses reference comparison with the item's second content block, and decides both
        /// alignment defaults and the alignment appearance layer.
        /// </summary>
        internal bool IsSecondBlock {
            get { return Block == Item.ContentBlock2; }
        }
        StepProgressBarViewInfo ControlInfo {
            get { return Block.Item.OwnerControl.ViewInfo; }
        }
        StepProgressBar OwnerControl {
            get { return Item.OwnerControl; }
        }
        StepProgressBarItem Item {
            get { return Block.Item; }
        }
        int ElementsIndent {
            get { return OwnerControl.DistanceBetweenContentBlockElements; }
        }
        StepProgressBarContentBlockAppearance BlockAppearance {
            get { return Block.Appearance; }
        }
        StepProgressBarItemViewInfo ItemViewInfo {
            get { return Block.Item.ViewInfo; }
        }
        internal UserLookAndFeel LookAndFeel {
            get => OwnerControl.LookAndFeel;
        }
        internal StepProgressBarItemContentBlock Block {
            get { return block; }
        }
        internal IStepProgressBarCustomDraw CustomDrawOwner {
            get { return OwnerControl; }
        }
        #endregion Properties
        /// <summary>
        /// Until PrecalcViewInfo runs, these four accessors return the shared EmptyTextWorker,
        /// which draws nothing.
        /// </summary>
        public ITextPaintProxy GetCaptionPaintProxy() {
            return captionTextWorker;
        }
        public ITextPaintProxy GetDescriptionPaintProxy() {
            return descriptionTextWorker;
        }
        public ITextCalculationStrategy GetCaptionTextCalculationStrategy() {
            return captionTextWorker;
        }
        public ITextCalculationStrategy GetDescriptionTextCalculationStrategy() {
            return descriptionTextWorker;
        }
        /// <summary>
        /// The view info is passed as the last argument to StringPainter.Calculate, letting HTML
        /// text fetch images by id from the owner's HtmlImages. Both overloads return null when no
        /// collection is set.
        /// </summary>
        public Image GetImage(string id, ISvgPaletteProvider palette) =>
            OwnerControl?.HtmlImages is null ? null : HtmlImageCollectionHelper.GetImage(OwnerControl.HtmlImages, id, palette);
        public Image GetImage(string id) => OwnerControl?.HtmlImages is null ? null : HtmlImageCollectionHelper.GetImage(OwnerControl.HtmlImages, id);
    }
    /// <summary>
    /// The delegates read through the view info at call time, so text, appearance and bounds are
    /// always current rather than captured when the worker is created.
    /// </summary>
    abstract class BaseTextWorker : ITextPaintProxy, ITextCalculationStrategy {
        protected readonly StepProgressBarItemContentBlockViewInfo info;
        protected readonly Func<StepProgressBarItemContentBlockViewInfo, AppearanceObject> activeAppearanceGetter;
        protected readonly Func<StepProgressBarItemContentBlockViewInfo, Rectangle> boundsGetter;
        protected readonly Func<StepProgressBarItemContentBlockViewInfo, string> textGetter;
        protected BaseTextWorker(StepProgressBarItemContentBlockViewInfo info, Func<StepProgressBarItemContentBlockViewInfo, string> textGetter, Func<StepProgressBarItemContentBlockViewInfo, AppearanceObject> activeAppearanceGetter, Func<StepProgressBarItemContentBlockViewInfo, Rectangle> boundsGetter) {
            this.info = info;
            this.textGetter = textGetter;
            this.activeAppearanceGetter = activeAppearanceGetter;
            this.boundsGetter = boundsGetter;
        }
        public abstract void Draw(ControlGraphicsInfoArgs info);
        public abstract Size CalcTextBestSize(GraphicsCache cache, int availableWidth, params AppearanceObject[] appearances);
        public abstract Size CalcTextBestSize(GraphicsCache cache, Rectangle bounds, params AppearanceObject[] appearances);
        public abstract StringBlock GetLinkByPoint(Point pt);
    }
    /// <summary>
    /// Placeholder before PrecalcViewInfo runs: it has no view info, measures every text as
    /// Size.Empty, draws nothing and has no links.
    /// </summary>
    sealed class EmptyTextWorker : BaseTextWorker {
        public EmptyTextWorker() :base(null, i => string.Empty, i => null, i => Rectangle.Empty) {
        }
        public override Size CalcTextBestSize(GraphicsCache cache, int availableWidth, params AppearanceObject[] appearances) {
            return Size.Empty;
        }
        public override Size CalcTextBestSize(GraphicsCache cache, Rectangle bounds, params AppearanceObject[] appearances) {
            return Size.Empty;
        }
        public override void Draw(ControlGraphicsInfoArgs info) {
        }
        public override StringBlock GetLinkByPoint(Point pt) {
            return null;
        }
    }
    sealed class HtmlTextWorker : BaseTextWorker {
        /// <summary>
        /// Keyed by appearance object reference, with one laid-out string for each appearance
        /// measured last.
        /// </summary>
        readonly Dictionary<AppearanceObject, StringInfo> stringInfoMap;
        public HtmlTextWorker(StepProgressBarItemContentBlockViewInfo info, Func<StepProgressBarItemContentBlockViewInfo, string> textGetter, Func<StepProgressBarItemContentBlockViewInfo, AppearanceObject> activeAppearanceGetter, Func<StepProgressBarItemContentBlockViewInfo, Rectangle> boundsGetter)
            : base(info, textGetter, activeAppearanceGetter, boundsGetter) {
            stringInfoMap = new Dictionary<AppearanceObject, StringInfo>();
        }
        public override Size CalcTextBestSize(GraphicsCache cache, int availableWidth, params AppearanceObject[] appearances) {
            return CalcTextBestSize(cache, new Rectangle(0, 0, availableWidth, 0), appearances);
        }
        /// <summary>
        /// Each appearance is laid out and cached, and the result is the largest width and largest
        /// height across them. For example, active 100x18 and inactive 110x16 give 110x18. The
        /// height of bounds is passed on unchanged.
        /// </summary>
        public override Size CalcTextBestSize(GraphicsCache cache, Rectangle bounds, params AppearanceObject[] appearances) {
            var size = Size.Empty;
            var text = textGetter(info);
            // With empty text, the cached layouts from an earlier non-empty text are cleared.
            if(string.IsNullOrEmpty(text)) {
                // Clearing the map makes Draw fall back to plain drawing and makes GetLinkByPoint
                // return null.
                stringInfoMap.Clear();
                return size;
            }
            var list = new List<StringInfo>();
            foreach(var item in appearances) {
                var hyperLinkColor = BaseControlViewInfo.GetLinkColorCore(Color.Empty, info.LookAndFeel);
                var stringInfo = StringPainter.Default.Calculate(cache, item, item.GetTextOptions(), hyperLinkColor, text, bounds, info);
                stringInfoMap[item] = stringInfo;
                list.Add(stringInfo);
            }
            var sizes = list.Select(i => i.Bounds.Size);
            return new Size(sizes.Max(x => x.Width), sizes.Max(x => x.Height));
        }
        /// <summary>
        /// Draws the layout cached for the current active appearance. If none was cached, it draws
        /// the raw text with the plain appearance inside the stored bounds.
        /// </summary>
        public override void Draw(ControlGraphicsInfoArgs info) {
            var appearance = activeAppearanceGetter(this.info);
            if(stringInfoMap.TryGetValue(appearance, out var stringInfo)) {
                StringPainter.Default.DrawString(info.Cache, stringInfo);
                return;
            }
            var text = textGetter(this.info);
            var bounds = boundsGetter(this.info);
            appearance.DrawString(info.Cache, text, bounds);
        }
        /// <summary>
        /// Returns null when the current appearance was never measured, for example before
        /// CalcRects runs.
        /// </summary>
        internal StringInfo StringInfo {
            get { return stringInfoMap.TryGetValue(activeAppearanceGetter(info), out var stringInfo) ? stringInfo : null; }
        }
        /// <summary>
        /// Only a cached layout that contains a hyperlink can report a link; otherwise the result
        /// is null.
        /// </summary>
        public override StringBlock GetLinkByPoint(Point pt) {
            return StringInfo?.HasHyperlink == true ? StringInfo?.GetLinkByPoint(pt) : null; 
        }
    }
    /// <summary>
    /// Keeps no layout cache: each Draw renders the current text with the current appearance and
    /// bounds, and links are never reported.
    /// </summary>
    sealed class SimpleTextWorker : BaseTextWorker {
        public SimpleTextWorker(StepProgressBarItemContentBlockViewInfo info, Func<StepProgressBarItemContentBlockViewInfo, string> textGetter, Func<StepProgressBarItemContentBlockViewInfo, AppearanceObject> activeAppearanceGetter, Func<StepProgressBarItemContentBlockViewInfo, Rectangle> boundsGetter) 
            : base(info, textGetter, activeAppearanceGetter, boundsGetter) {
        }
        public override Size CalcTextBestSize(GraphicsCache cache, int availableWidth, params AppearanceObject[] appearances) {
            return CalcTextBestSize(cache, new Rectangle(0, 0, availableWidth, 0), appearances);
        }
        /// <summary>
        /// Empty or null text measures as Size.Empty. Otherwise the largest text size across the
        /// given appearances at bounds.Width is used, and the height of bounds plays no part.
        /// </summary>
        public override Size CalcTextBestSize(GraphicsCache cache, Rectangle bounds, params AppearanceObject[] appearances) {
            var size = Size.Empty;
            var text = textGetter(info);
            if(string.IsNullOrEmpty(text)) {
                return size;
            }
            return StepProgressBarLayoutHelper.GetMaxTextSize(cache, text, bounds.Width, appearances);
        }
        public override void Draw(ControlGraphicsInfoArgs info) {
            var bounds = boundsGetter(this.info);
            var appearance = activeAppearanceGetter(this.info);
            var text = textGetter(this.info);
            appearance.DrawString(info.Cache, text, bounds);
        }
        public override StringBlock GetLinkByPoint(Point pt) {
            return null;
        }
    }
}
