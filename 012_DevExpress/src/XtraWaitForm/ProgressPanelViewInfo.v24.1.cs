/*
 * Lays out a progress panel. It places the content area inside the padding, puts the animation
 * image at the left and vertically centered, and stacks the caption and description to its right
 * as a vertically centered block. CalcRects computes each piece from ContentRect. When any label
 * is shown it then shifts all of them together so their bounding box follows the panel's
 * ContentAlignment, and in right-to-left mode it mirrors them horizontally. Text is measured with
 * lazily built paint appearances that UpdateStyle clears, borrowing a temporary Graphics when none
 * is attached. The class also supplies preferred sizes for auto width and height, label brushes
 * and fore colors.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Colors;
namespace DevExpress.XtraWaitForm {
    public class ProgressPanelViewInfo : BaseStyleControlViewInfo {
        /// <summary>
        /// Size used on an axis that is not auto-sized; UpdateOriginalSize changes each axis
        /// separately.
        /// </summary>
        Size originalSizeCore;
        Rectangle imageBounds;
        Rectangle captionBounds;
        Rectangle descriptionBounds;
        Rectangle contentBoundRect;
        AppearanceObject captionPaintAppearanceCore;
        AppearanceObject descriptionPaintAppearance;
        public ProgressPanelViewInfo(BaseStyleControl control)
            : base(control) {
            // Captured from the control's size at construction time.
            this.OriginalSize = OwnerControl.Size;
        }
        protected override void CalcContentRect(Rectangle bounds) {
            Padding padding = OwnerControl.Padding;
            Rectangle contentRectCopy = bounds;
            contentRectCopy.X += padding.Left;
            contentRectCopy.Y += padding.Top;
            // Clamped so large padding yields an empty area rather than a negative one: width 10
            // with padding 8+8 gives 0, not -6.
            contentRectCopy.Width = Math.Max(contentRectCopy.Width - padding.Horizontal, 0);
            contentRectCopy.Height = Math.Max(contentRectCopy.Height - padding.Vertical, 0);
            this.fContentRect = contentRectCopy;
        }
        protected override void CalcRects() {
            base.CalcRects();
            // The three element rectangles must exist before CalcContentBoundRect unions them, and
            // that union must exist before the alignment offset is derived from it.
            this.imageBounds = CalcImageBounds();
            this.captionBounds = CalcCaptionBounds(GInfo.Graphics);
            this.descriptionBounds = CalcDescriptionBounds(GInfo.Graphics);
            this.contentBoundRect = CalcContentBoundRect();
            // Without labels the image was already centered horizontally by CalcImageBounds, so no
            // alignment shift is applied.
            if(AnyLabelSpecified) {
                var offset = CalcContentElementOffset();
                this.imageBounds.Offset(offset);
                this.captionBounds.Offset(offset);
                this.descriptionBounds.Offset(offset);
                this.contentBoundRect.Offset(offset);
            }
            // Only the image and the two label rectangles are mirrored; ContentBoundRect keeps its
            // left-to-right position.
            if(RightToLeft) {
                this.imageBounds = RotateRect(ImageBounds, ContentRect);
                this.captionBounds = RotateRect(CaptionBounds, ContentRect);
                this.descriptionBounds = RotateRect(DescriptionBounds, ContentRect);
            }
        }
        protected Rectangle CalcContentBoundRect() {
            Rectangle bounds = new Rectangle();
            // The block starts ImageHorzOffset left of the image, so the leading offset moves with
            // the block when it is aligned; the result is clamped at 0.
            bounds.X = Math.Max(0, ImageBounds.X - ImageHorzOffset);
            bounds.Y = Math.Min(ImageBounds.Y, Math.Min(CaptionBounds.Y, DescriptionBounds.Y));
            bounds.Width = Math.Max(0, Math.Max(ImageBounds.Right, Math.Max(CaptionBounds.Right, DescriptionBounds.Right)) - bounds.X);
            bounds.Height = Math.Max(0, Math.Max(ImageBounds.Bottom, Math.Max(CaptionBounds.Bottom, DescriptionBounds.Bottom)) - bounds.Y);
            return bounds;
        }
        protected Point CalcContentElementOffset() {
            // Relies on ContentBoundRect having been computed earlier in CalcRects.
            Point rc = CalcContentElementOffset(ContentBoundRect, ContentRect, OwnerControl.ContentAlignment);
            return rc;
        }
        static Rectangle RotateRect(Rectangle rect, Rectangle bounds) {
            Rectangle rc = rect;
            // Mirrors within bounds. With bounds Left 10 and Right 110, and a rect at Left 20 with
            // width 30, X = 110 - 10 - 30 = 70, so a 10-pixel gap from the left becomes a 10-pixel
            // gap from the right.
            rc.X = bounds.Right - (rect.Left - bounds.Left) - rect.Width;
            return rc;
        }
        static Point CalcContentElementOffset(Rectangle contentRect, Rectangle bounds, ContentAlignment alignment) {
            // The block's size is arranged inside bounds by the alignment; the result is how far
            // the block must move from where it currently is.
            Point point = PlacementHelper.Arrange(contentRect.Size, bounds, alignment).Location;
            return new Point(point.X - contentRect.X, point.Y - contentRect.Y);
        }
        public Rectangle ImageBounds {
            get {
                return imageBounds;
            }
        }
        public Rectangle CaptionBounds {
            get {
                return captionBounds;
            }
        }
        public Rectangle DescriptionBounds {
            get {
                return descriptionBounds;
            }
        }
        public Rectangle ContentBoundRect {
            get {
                return contentBoundRect;
            }
        }
        public Size OriginalSize {
            get {
                return this.originalSizeCore;
            }
            set {
                this.originalSizeCore = value;
            }
        }
        protected internal virtual void UpdateOriginalSize(Size size) {
            // Only axes that are not auto-sized take the new size; an auto-sized axis keeps its
            // stored value.
            if(!this.OwnerControl.AutoWidth)
                this.originalSizeCore.Width = size.Width;
            if(!this.OwnerControl.AutoHeight)
                this.originalSizeCore.Height = size.Height;
        }
        protected override BorderPainter GetBorderPainterCore() {
            // The Default border style draws no border at all.
            if(OwnerControl == null || OwnerControl.BorderStyle == BorderStyles.Default)
                return EmptyBorderPainter.Instance;
            return base.GetBorderPainterCore();
        }
        protected internal virtual Point GetCaptionCorner(Graphics g) {
            if(!ShouldDrawDescription)
                return new Point(GetTextOffsetX(), ContentRect.Height / 2 - GetCaptionSize().Height / 2 + ContentRect.Top);
            int wholeLabelHeight = GetCaptionSize().Height + GetDescriptionSize().Height + CaptionToDescriptionDistance;
            // Caption and description are centered as one block: with Height 60, caption 16,
            // description 14 and a gap of 4, the block is 34 and Y = Top + (26 / 2 - 1) = Top +
            // 12, never above Top.
            return new Point(GetTextOffsetX(), this.ContentRect.Top + Math.Max((ContentRect.Height - wholeLabelHeight) / 2 - 1, 0));
        }
        protected virtual Point GetDescriptionCorner(Graphics g) {
            if(!ShouldDrawCaption)
                return new Point(GetTextOffsetX(), ContentRect.Height / 2 - GetDescriptionSize().Height / 2 + ContentRect.Top);
            Point captionCorner = GetCaptionCorner(g);
            // Sits below the caption by the caption's height plus the scaled gap.
            return new Point(GetTextOffsetX(), captionCorner.Y +
                GetCaptionSize().Height + CaptionToDescriptionDistance);
        }
        protected virtual Rectangle CalcCaptionBounds(Graphics graphics) {
            Rectangle rect = new Rectangle(GetCaptionCorner(graphics), GetCaptionSize());
            // Clipped to the content area, so text larger than the panel is cut at its edges.
            return Rectangle.Intersect(this.ContentRect, rect);
        }
        protected virtual Rectangle CalcDescriptionBounds(Graphics graphics) {
            // Unlike GetDescriptionSize, the clip size limits width by the control's full width
            // minus the corner X.
            return Rectangle.Intersect(ContentRect, CalcDescriptionClipRectangle(graphics));
        }
        protected Rectangle CalcImageBounds() {
            Rectangle imageB = GetImageBounds();
            // With no labels, the image is centered horizontally: content Left 0, width 100 and
            // image width 32 give X = 50 - 16 + 0 = 34.
            if(!AnyLabelSpecified)
                return new Rectangle(ContentRect.Width / 2 - ImageWidth / 2 + ContentRect.Left, imageB.Y, imageB.Width, imageB.Height);
            return imageB;
        }
        public bool AnyLabelSpecified {
            get {
                return this.ShouldDrawCaption || this.ShouldDrawDescription;
            }
        }
        public string Caption {
            get {
                // The default caption is used only when the value is null or there is no owner; an
                // empty string is kept, and ShouldDrawCaption then turns false.
                return GetOwnerControlProperty<string>(x => x.Caption, () => ProgressPanel.DefaultCaption);
            }
        }
        public string Description {
            get {
                return GetOwnerControlProperty<string>(x => x.Description, () => ProgressPanel.DefaultDescription);
            }
        }
        public bool ShouldDrawCaption {
            get {
                return OwnerControl != null && OwnerControl.ShowCaption && !string.IsNullOrEmpty(Caption);
            }
        }
        public bool ShouldDrawDescription {
            get {
                return OwnerControl != null && OwnerControl.ShowDescription && !string.IsNullOrEmpty(Description);
            }
        }
        public void UpdateStyle() {
            // Marks the layout as not ready and drops both cached appearances, so they are rebuilt
            // from current appearance settings and RightToLeft on next use.
            IsReady = false;
            this.captionPaintAppearanceCore = null;
            this.descriptionPaintAppearance = null;
        }
        public AppearanceObject CaptionPaintAppearance {
            get {
                // Built once on first access; its RightToLeft setting is copied at that moment, so
                // later changes need UpdateStyle.
                if(this.captionPaintAppearanceCore == null) {
                    this.captionPaintAppearanceCore = new FrozenAppearance();
                    this.captionPaintAppearanceCore.TextOptions.RightToLeft = RightToLeft;
                    AppearanceHelper.Combine(this.captionPaintAppearanceCore, new AppearanceObject[] { OwnerControl.AppearanceCaption }, OwnerControl.DefaultAppearanceCaption);
                }
                return this.captionPaintAppearanceCore;
            }
        }
        public AppearanceObject DescriptionPaintAppearance {
            get {
                if(this.descriptionPaintAppearance == null) {
                    this.descriptionPaintAppearance = new FrozenAppearance();
                    this.descriptionPaintAppearance.TextOptions.RightToLeft = RightToLeft;
                    AppearanceHelper.Combine(this.descriptionPaintAppearance, new AppearanceObject[] { OwnerControl.AppearanceDescription }, OwnerControl.DefaultAppearanceDescription);
                }
                return this.descriptionPaintAppearance;
            }
        }
        public Brush GetLabelForeBrush(AppearanceObject appearance) {
            return EnsureGraphics(() => {
                // An empty ForeColor falls back to the color supplied by the
                // transparent-background manager.
                if(appearance.ForeColor.IsEmpty) {
                    var manager = ITransparentBackgroundManagerImplementer;
                    return GInfo.Cache.GetSolidBrush(manager.GetForeColor(OwnerControl));
                }
                return GInfo.Cache.GetSolidBrush(appearance.ForeColor);
            });
        }
        #region Pulic label size
        protected Rectangle CalcDescriptionClipRectangle(Graphics graphics) {
            Point topLeftPt = GetDescriptionCorner(graphics);
            return new Rectangle(topLeftPt, CalcDescriptionClipRectSize(topLeftPt));
        }
        protected Size CalcDescriptionClipRectSize(Point topLeftPt) {
            // The available width is measured from the description's corner to the control's right
            // edge, never negative.
            int maxWidth = Math.Max(OwnerControl.Width - topLeftPt.X, 0);
            return EnsureGraphics(() => DescriptionPaintAppearance.CalcTextSizeInt(GInfo.Cache, Description, maxWidth));
        }
        protected internal Size GetCaptionSize() {
            // With AutoWidth the limit passed is 0; otherwise it is the space from the text start
            // to the content's right edge, never negative.
            int maxWidth = OwnerControl.AutoWidth ? 0 : Math.Max(0, ContentRect.Right - GetTextOffsetX());
            return EnsureGraphics(() => CaptionPaintAppearance.CalcTextSizeInt(GInfo.Cache, Caption, maxWidth));
        }
        protected internal Size GetDescriptionSize() {
            int maxWidth = OwnerControl.AutoWidth ? 0 : Math.Max(0, ContentRect.Right - GetTextOffsetX());
            return EnsureGraphics(() => DescriptionPaintAppearance.CalcTextSizeInt(GInfo.Cache, Description, maxWidth));
        }
        internal Size CalcPreferredSize() {
            // Each axis is handled separately: an auto-sized axis uses the measured preferred
            // value, and any other axis uses the stored original size.
            var height = OwnerControl.AutoHeight ? PreferredHeight : OriginalHeight;
            var width = OwnerControl.AutoWidth ? PreferredWidth : OriginalWidth;
            return new Size(width, height);
        }
        #endregion
        #region Res size
        /// <summary>
        /// Image dimensions come from the animation helper's image, unscaled; the distance settings
        /// below go through ScaleInteger.
        /// </summary>
        protected internal virtual int ImageWidth => OwnerControl.AnimationHelper.Image.Size.Width;
        protected internal virtual int ImageHeight => OwnerControl.AnimationHelper.Image.Size.Height;
        protected internal int AnimationToTextDistance => ScaleInteger(OwnerControl.AnimationToTextDistance);
        protected internal int ImageHorzOffset => ScaleInteger(OwnerControl.ImageHorzOffset);
        protected internal int CaptionToDescriptionDistance => ScaleInteger(OwnerControl.CaptionToDescriptionDistance);
        #endregion
        protected int PreferredHeight {
            get {
                // Preferred height is the taller of the image and the label block, plus padding
                // plus 2. For example, image 32 against 16 + 14 + 4 = 34, with padding 4 + 4,
                // gives 34 + 8 + 2 = 44.
                return Math.Max(this.ImageHeight, GetCaptionSize().Height + GetDescriptionSize().Height + CaptionToDescriptionDistance) + OwnerControl.Padding.Top + OwnerControl.Padding.Bottom + 2;
            }
        }
        protected int PreferredWidth {
            get {
                // Preferred width is the wider label, plus the image, offset, gap and padding,
                // plus 2. For example, max(120, 90) + 32 + 8 + 10 + 4 + 4 + 2 = 180.
                return Math.Max(GetCaptionSize().Width, GetDescriptionSize().Width) + this.ImageWidth + this.ImageHorzOffset + AnimationToTextDistance + OwnerControl.Padding.Left + OwnerControl.Padding.Right + 2;
            }
        }
        protected int OriginalWidth { get { return this.OriginalSize.Width; } }
        protected int OriginalHeight { get { return this.OriginalSize.Height; } }
        protected int GetHeight() {
            if(!OwnerControl.AutoHeight)
                return OriginalHeight;
            return CalcPreferredSize().Height;
        }
        protected int GetWidth() {
            if(!OwnerControl.AutoWidth)
                return OriginalWidth;
            return CalcPreferredSize().Width;
        }
        internal Color GetForeColor() {
            var manager = ITransparentBackgroundManagerImplementer;
            return manager.GetForeColor(OwnerControl);
        }
        ITransparentBackgroundManager ITransparentBackgroundManagerImplementer {
            get {
                // A hosting form that implements the manager takes priority; otherwise the panel
                // itself answers.
                var manager = OwnerControl.FindForm() as ITransparentBackgroundManager;
                return manager ?? OwnerControl;
            }
        }
        protected int GetTextOffsetX() {
            // The x-coordinate where both labels start, just right of the image and its spacing.
            return this.ImageWidth + this.ImageHorzOffset + AnimationToTextDistance + this.ContentRect.Left;
        }
        protected Rectangle GetImageBounds() {
            // Vertically centered at the left offset, then clipped to the content area.
            Rectangle imageRect = new Rectangle(this.ImageHorzOffset + this.ContentRect.Left, this.ContentRect.Height / 2 - this.ImageHeight / 2 + this.ContentRect.Top, this.ImageWidth, this.ImageHeight);
            return Rectangle.Intersect(imageRect, this.ContentRect);
        }
        TProperty GetOwnerControlProperty<TProperty>(Func<ProgressPanel, TProperty> getValue, Func<TProperty> nullValueFallback = null)
            where TProperty : class
        {
            TProperty availableValue = null;
            if(OwnerControl != null)
                availableValue = getValue(OwnerControl);
            // The fallback runs only when the value is null, not when it is empty.
            if(availableValue == null && nullValueFallback != null)
                availableValue = nullValueFallback();
            return availableValue;
        }
        T EnsureGraphics<T>(Func<T> getResult) {
            T result;
            bool ownGraphics = false;
            // When no Graphics is attached, one is added for the measurement and released in
            // finally, even if getResult throws; an existing Graphics is left attached.
            if(GInfo.Graphics == null) {
                GInfo.AddGraphics(null, OwnerControl?.ScaleDPI);
                ownGraphics = true;
            }
            try {
                result = getResult();
            }
            finally {
                if(ownGraphics) {
                    GInfo.ReleaseGraphics();
                }
            }
            return result;
        }
        public new ProgressPanel OwnerControl {
            get {
                // Yields null when the base owner is not a ProgressPanel, which the null checks
                // above rely on.
                return base.OwnerControl as ProgressPanel;
            }
        }
    }
}
