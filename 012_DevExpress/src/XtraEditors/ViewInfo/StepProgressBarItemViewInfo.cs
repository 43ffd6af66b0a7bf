/*
 * Works out the layout and paint data for one step progress bar item: an indicator, a content
 * block on each side of it, and the two points where connectors attach. Geometry is handed to the
 * layout strategy that the control's view info exposes. The factory here returns a horizontal
 * strategy, which stacks the blocks above and below the indicator, or a vertical one, which places
 * them to the left and right. Sizing runs first: CalcBestSize or CalcMinSize fills in
 * indicatorSize and the block best sizes. CalcViewInfo then places the rectangles from those sizes
 * and the control-wide MaxHalfs, and RotateRects can mirror the result. Combined options and
 * indicator colors are cached on first use and cleared by SetOptionsDirty and SetAppearanceDirty.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Helpers;
using DevExpress.Utils.Svg;
using DevExpress.Utils.Design;
using DevExpress.Utils.Controls;
namespace DevExpress.XtraEditors.ViewInfo {
    /// <summary>
    /// Per-item view info; the content blocks' own view infos are reached through Item and are
    /// sized, placed, rotated and dirtied together with this one.
    /// </summary>
    public class StepProgressBarItemViewInfo {
        /// <summary>
        /// Created once and refreshed in place by Combine whenever the dirty flag is set, so
        /// readers always get the same instance.
        /// </summary>
        private readonly DevExpress.XtraEditors.StepProgressBarItemOptions options;
        /// <summary>
        /// Starts true, so the first read of Options merges the control, item and default options.
        /// </summary>
        bool isOptionsDirty;
        public StepProgressBarItemViewInfo(StepProgressBarItem item) {
            this.item = item;
            // Color.Empty marks a paint color that has not been computed yet; the color getters
            // rebuild any color still equal to it.
            activeIndicatorPaintColor = inactiveIndicatorPaintColor = Color.Empty;
            bounds = indicatorBounds = Rectangle.Empty;
            indicatorSize = bestSize = Size.Empty;
            firstConnectionPoint = secondConnectionPoint = progressConnectionPoint = Point.Empty;
            // Must follow the assignment of item, because CreateOptions passes Item to the options
            // constructor.
            this.options = CreateOptions();
            isOptionsDirty = true;
        }
        /// <summary>
        /// The best sizes must already be calculated, because the strategies read IndicatorSize and
        /// each block's BestSize when placing rectangles.
        /// </summary>
        public void CalcViewInfo(Rectangle bounds) {
            this.bounds = bounds;
            CalcRects();
        }
        public void PrecalcViewInfo() {
            FirstBlockInfo.PrecalcViewInfo();
            SecondBlockInfo.PrecalcViewInfo();
        }
        protected virtual void CalcRects() {
            // The indicator is placed first because block locations and connection points are all
            // measured from IndicatorBounds.
            indicatorBounds = CalcIndicatorBounds();
            FirstBlockInfo.CalcViewInfo(CalcFirstContentBlockBounds());
            SecondBlockInfo.CalcViewInfo(CalcSecondContentBlockBounds());
            firstConnectionPoint = CalcFirstConnectionPoint();
            secondConnectionPoint = CalcSecondConnectionPoint();
            // With inversed progress direction the two points are swapped, so the first connection
            // point ends up on the opposite side of the indicator.
            if(OwnerControl.InversedProgressDirection) {
                FlipConnectionPoints();
            }
        }
        protected Rectangle CalcIndicatorBounds() {
            return LayoutStrategy.CalcIndicatorBounds(this);
        }
        internal ShadowBitmap GetIndicatorShadow() {
            // The shadow is sized to the shrunken drawing rectangle rather than the full indicator
            // bounds, so it matches the outline that is actually painted.
            return ControlViewInfo.IndicatorShadowsHelper.GetElementShadow(GetIndicatorPaintColor(), GetIndicatorBoundsForDraw().Size, OwnerControl.ShadowSize);
        }
        protected Rectangle CalcFirstContentBlockBounds() {
            return LayoutStrategy.CalcFirstContentBlockBounds(this);
        }
        protected Rectangle CalcSecondContentBlockBounds() {
            return LayoutStrategy.CalcSecondContentBlockBounds(this);
        }
        protected virtual Point CalcFirstConnectionPoint() {
            return LayoutStrategy.CalcFirstConnectionPoint(this);
        }
        protected virtual Point CalcSecondConnectionPoint() {
            return LayoutStrategy.CalcSecondConnectionPoint(this);
        }
        /// <summary>
        /// Treats Progress as a percentage of the connector; for example a length of 150 at 33
        /// gives 49.5, which the cast truncates to 49.
        /// </summary>
        public int GetProgressLength(int connectorLength) {
            return (int)(connectorLength / 100d * Progress);
        }
        protected internal virtual Size CalcBestSize() {
            // Passes 0 as the available width; how a block treats 0 is decided by its own
            // CalcBestSize.
            return CalcBestSize(0);
        }
        void CalcContentBestSizes(int availableItemsWidth) {
            // Refreshes indicatorSize before the blocks are measured, so the later half-size and
            // layout calculations see the current indicator.
            indicatorSize = GetIndicatorSize();
            FirstBlockInfo.CalcBestSize(availableItemsWidth);
            SecondBlockInfo.CalcBestSize(availableItemsWidth);
        }
        protected internal virtual Size CalcBestSize(int availableItemsWidth) {
            CalcContentBestSizes(availableItemsWidth);
            bestSize = LayoutStrategy.CalcBestSize(this);
            return bestSize;
        }
        /// <summary>
        /// Each tuple item is the space from the indicator centre to one side; the gap and half the
        /// indicator are removed to get room for the block. For example, Item1 = 60 with a gap of 8
        /// and a 24-pixel indicator leaves 40; a half of 15 would give -5 and is clamped to 1.
        /// </summary>
        protected internal virtual Size CalcBestSize(Tuple<int, int> availableHalfs) {
            indicatorSize = GetIndicatorSize();
            int minDistanceToBlock = OwnerControl.IndicatorToContentBlockDistance + indicatorSize.Width / 2;
            FirstBlockInfo.CalcBestSize(Math.Max(availableHalfs.Item1 - minDistanceToBlock, 1));
            SecondBlockInfo.CalcBestSize(Math.Max(availableHalfs.Item2 - minDistanceToBlock, 1));
            bestSize = LayoutStrategy.CalcBestSize(this);
            return bestSize;
        }
        /// <summary>
        /// Pass false to reuse the content sizes from an earlier pass; the strategy then asks each
        /// block for its minimum size without remeasuring.
        /// </summary>
        protected internal Size CalcMinSize(bool recalculateContentBestSizes = true) {
            if(recalculateContentBestSizes)
                CalcContentBestSizes(0);
            return LayoutStrategy.CalcMinSize(this);
        }
        /// <summary>
        /// Normally a square whose side is the configured width. An image-list image counts only
        /// when neither the item nor the control sets a width. If neither state draws a default
        /// indicator, the image size is returned as is and may not be square. Otherwise the square
        /// grows to the larger image side, so width 0 with a 16x20 image gives 20x20.
        /// </summary>
        protected Size GetIndicatorSize() {
            int indicatorWidth = Options.Indicator.Width;
            if(Options.Indicator.ImageOptions.HasImage<ImageListImageOptions>() && IsDefautlIndicatorWidth()) {
                Size indicatorImageSize = Options.Indicator.ImageOptions.GetMaxImageContentSize(AutoFitImage);
                if(options.Indicator.ActiveStateDrawMode == IndicatorDrawMode.None && options.Indicator.InactiveStateDrawMode == IndicatorDrawMode.None) {
                    return indicatorImageSize;
                }
                indicatorWidth = Math.Max(indicatorWidth, Math.Max(indicatorImageSize.Width, indicatorImageSize.Height));
            }
            return new Size(indicatorWidth, indicatorWidth);
        }
        internal Rectangle GetIndicatorImageBounds() {
            Image indicatorImage = GetIndicatorImage();
            if(indicatorImage == null) {
                return Rectangle.Empty;
            }
            // With auto-fit the image is scaled through GetSymmetrySize against the indicator
            // size; without it, the image keeps its own size.
            var size = AutoFitImage ? StepProgressBarLayoutHelper.GetSymmetrySize(IndicatorBounds.Size, indicatorImage.Size) : indicatorImage.Size;
            var centerRect = IndicatorBounds.GetCenterRect(size);
            // If the centred image does not fit inside the indicator, the whole indicator
            // rectangle is returned instead.
            if(!IndicatorBounds.Contains(centerRect)) {
                return IndicatorBounds;
            }
            return centerRect;
        }
        internal Rectangle GetIndicatorBoundsForDraw() {
            // Shrinks by half the line thickness on each side so the stroke stays inside the
            // indicator; a thickness of 4 turns 24x24 into 20x20.
            var res = IndicatorBounds.WithInflate(new Padding(- OwnerControl.IndicatorLineThickness / 2));
            // A GDI+ outline of a rectangle covers Width + 1 by Height + 1 pixels, so the size is
            // reduced by one, giving 19x19 in the example above.
            res.Width--;
            res.Height--;
            return res;
        }
        bool IsDefautlIndicatorWidth() {
            // True only when neither the item's own options nor the control's item options set an
            // indicator width.
            return Item.Options.Indicator.Width == 0 && OwnerControl.ItemOptions.Indicator.Width == 0;
        }
        /// <summary>
        /// A half height is the extent from the indicator centre to the far edge of one block. The
        /// result is the element-wise maximum of the passed pair and this item's minimum halves, so
        /// it can be folded across all items.
        /// </summary>
        internal Tuple<int, int> GetMinHalfsHeight(Tuple<int, int> halfsHeight) {
            Tuple<int, int> minHalfsHeight = GetHalfsHeight(GetHalfHeight(FirstBlockInfo.MinSize.Height),
                GetHalfHeight(SecondBlockInfo.MinSize.Height));
            return new Tuple<int, int>(Math.Max(halfsHeight.Item1, minHalfsHeight.Item1),
                Math.Max(halfsHeight.Item2, minHalfsHeight.Item2));
        }
        /// <summary>
        /// Same fold as GetMinHalfsHeight but with the halves taken from the blocks' best sizes.
        /// </summary>
        internal Tuple<int, int> GetMaxHalfsHeight(Tuple<int, int> halfsHeight) {
            Tuple<int, int> maxHalfsHeight = GetHalfsHeight();
            return new Tuple<int, int>(Math.Max(halfsHeight.Item1, maxHalfsHeight.Item1),
                Math.Max(halfsHeight.Item2, maxHalfsHeight.Item2));
        }
        Tuple<int, int> GetHalfsHeight() {
            return GetHalfsHeight(GetFirstHalfHeight(), GetSecondHalfHeight());
        }
        Tuple<int, int> GetHalfsHeight(int firstHalfHeight, int secondHalfHeight) {
            return new Tuple<int, int>(firstHalfHeight, secondHalfHeight);
        }
        internal int GetFirstHalfHeight() {
            return GetHalfHeight(FirstBlockInfo.BestSize.Height);
        }
        int GetSecondHalfHeight() {
            return GetHalfHeight(SecondBlockInfo.BestSize.Height);
        }
        /// <summary>
        /// For a 30-pixel block, an 8-pixel gap and a 24-pixel indicator this gives 30 + 8 + 12 =
        /// 50; a block of height 0 or less adds nothing beyond the indicator's 12.
        /// </summary>
        int GetHalfHeight(int blockHeight) {
            return blockHeight > 0
                ? blockHeight + OwnerControl.IndicatorToContentBlockDistance + IndicatorSize.Height / 2
                : IndicatorSize.Height / 2;
        }
        /// <summary>
        /// The width counterpart of GetMinHalfsHeight, built from the blocks' minimum widths; it is
        /// used where blocks sit left and right of the indicator.
        /// </summary>
        internal Tuple<int, int> GetMinHalfsWidth(Tuple<int, int> halfsWidth) {
            Tuple<int, int> minHalfsWidth = GetHalfsWidth(GetHalfWidth(FirstBlockInfo.MinSize.Width),
                GetHalfWidth(SecondBlockInfo.MinSize.Width));
            return new Tuple<int, int>(Math.Max(halfsWidth.Item1, minHalfsWidth.Item1),
                Math.Max(halfsWidth.Item2, minHalfsWidth.Item2));
        }
        internal Tuple<int, int> GetMaxHalfsWidth(Tuple<int, int> halfsWidth) {
            Tuple<int, int> maxHalfsWidth = GetHalfsWidth();
            return new Tuple<int, int>(Math.Max(halfsWidth.Item1, maxHalfsWidth.Item1),
                Math.Max(halfsWidth.Item2, maxHalfsWidth.Item2));
        }
        Tuple<int, int> GetHalfsWidth() {
            return GetHalfsWidth(GetFirstHalfWidth(), GetHalfWidth(SecondBlockInfo.BestSize.Width));
        }
        Tuple<int, int> GetHalfsWidth(int firstHalfWidth, int secondHalfWidth) {
            return new Tuple<int, int>(firstHalfWidth, secondHalfWidth);
        }
        internal int GetFirstHalfWidth() {
            return GetHalfWidth(FirstBlockInfo.BestSize.Width);
        }
        /// <summary>
        /// Same rule as GetHalfHeight along the horizontal axis; an empty block contributes only
        /// half the indicator width.
        /// </summary>
        int GetHalfWidth(int blockWidth) {
            return blockWidth > 0
                ? blockWidth + OwnerControl.IndicatorToContentBlockDistance + IndicatorSize.Width / 2
                : IndicatorSize.Width / 2;
        }
        public ObjectState State {
            // Hot only while the control's hot info points at this item and the pointer is over
            // one of its visual elements; otherwise Normal.
            get { return ControlViewInfo.HotInfo.Item == Item && ControlViewInfo.HotInfo.InItemVisualElements
                    ? ObjectState.Hot
                    : ObjectState.Normal; }
        }
        public Image GetIndicatorImage() {
            // The image is picked for the item's state, recoloured with the palette chosen below,
            // and scaled when auto-fit is on.
            return Options.Indicator.ImageOptions.GetContentImage(Item.State,
                GetIndicatorImagePallete(), AutoFitImage);
        }
        ISvgPaletteProvider GetIndicatorImagePallete() {
            // The palette state is swapped: an item in Normal state takes the Selected palette,
            // and any other item state takes the Normal palette.
            ObjectState layoutState = Item.State == ObjectState.Normal ? ObjectState.Selected : ObjectState.Normal;
            var cmnLookAndFeel = OwnerControl.LookAndFeel.ActiveLookAndFeel;
            // Full draw mode takes the palette from the step progress bar item skin element; the
            // other modes use the general look-and-feel palette.
            if(this.IndicatorDrawMode == IndicatorDrawMode.Full) {
                return GetSkinElementIndicatorPalette(cmnLookAndFeel, layoutState);
            }
            return SvgPaletteHelper.GetSvgPalette(cmnLookAndFeel, layoutState);
        }
        ISvgPaletteProvider GetSkinElementIndicatorPalette(DevExpress.LookAndFeel.UserLookAndFeel laf, ObjectState state) {
            string elementName = EditorsSkins.SkinStepProgressBarItem;
            return SvgPaletteHelper.GetElementSvgPalette(laf, state.ToString(), SkinProductId.Editors, elementName);
        }
        internal Color GetIndicatorPaintColor() {
            return IsActive ? ActiveIndicatorPaintColor : InactiveIndicatorPaintColor;
        }
        internal Pen GetConnectorPen(ControlGraphicsInfoArgs info) {
            // In single-step progress mode the inactive pen is used even for an active item.
            return IsActive && !ControlViewInfo.IsSingleStepProgressMode
                ? GetActiveConnectorPen(info.Cache)
                : GetInactiveConnectorPen(info.Cache);
        }
        internal Pen GetInactiveConnectorPen(GraphicsCache cache) {
            Color color = ControlViewInfo.InactiveConnectorPaintColor;
            return GetConnectorPenCore(color, cache);
        }
        internal Pen GetActiveConnectorPen(GraphicsCache cache) {
            Color color = ControlViewInfo.ActiveConnectorPaintColor;
            return GetConnectorPenCore(color, cache);
        }
        Pen GetConnectorPenCore(Color color, GraphicsCache cache) {
            return cache.GetPen(color, OwnerControl.ConnectorLineThickness);
        }
        internal Pen GetIndicatorPen(GraphicsCache cache) {
            // Uses the same active or inactive color as the fill, with the control's indicator
            // line thickness.
            return cache.GetPen(GetIndicatorPaintColor(), OwnerControl.IndicatorLineThickness);
        }
        internal Brush GetIndicatorBrush(GraphicsCache cache) {
            return cache.GetSolidBrush(GetIndicatorPaintColor());
        }
        internal Color GetSkinColor(string colorName, Color defaultColor) {
            return ControlViewInfo.GetSkinColor(colorName, defaultColor);
        }
        public Color ActiveIndicatorPaintColor {
            get {
                // Cached until SetAppearanceDirty clears it. If the combined color itself is
                // Color.Empty, it is recomputed on every read.
                if(activeIndicatorPaintColor == Color.Empty)
                    activeIndicatorPaintColor = CreateActiveIndicatorPaintColor();
                return activeIndicatorPaintColor;
            }
        }
        public Color InactiveIndicatorPaintColor {
            get {
                if(inactiveIndicatorPaintColor == Color.Empty)
                    inactiveIndicatorPaintColor = CreateInactiveIndicatorPaintColor();
                return inactiveIndicatorPaintColor;
            }
        }
        protected virtual Color CreateActiveIndicatorPaintColor() {
            // The item appearance, the control's item appearance and the common active color are
            // passed in that order, with the control view info's default as the fallback;
            // CombineColors decides which one wins.
            return StepProgressBarAppearanceHelper.CombineColors(ControlViewInfo.DefaultActiveColor,
                new Color[] { Item.Appearance.ActiveIndicatorColor, OwnerControl.Appearances.ItemAppearance.ActiveIndicatorColor, OwnerControl.Appearances.CommonActiveColor });
        }
        protected virtual Color CreateInactiveIndicatorPaintColor() {
            return StepProgressBarAppearanceHelper.CombineColors(ControlViewInfo.DefaultInactiveColor,
                new Color[] { Item.Appearance.InactiveIndicatorColor, OwnerControl.Appearances.ItemAppearance.InactiveIndicatorColor, OwnerControl.Appearances.CommonInactiveColor });
        }
        /// <summary>
        /// Clears both cached indicator colors and asks both content blocks to drop their
        /// appearance data too.
        /// </summary>
        internal void SetAppearanceDirty() {
            activeIndicatorPaintColor = inactiveIndicatorPaintColor = Color.Empty;
            this.Item.ContentBlock1.ViewInfo.SetAppearanceDirty();
            this.Item.ContentBlock2.ViewInfo.SetAppearanceDirty();
        }
        internal StepProgressBarHitInfo CalcHitInfo(StepProgressBarHitInfo hitInfo) {
            // Hit testing checks the first block, then the second, then the indicator; a block hit
            // is returned at once with that block's detail.
            if(hitInfo.ContainsSet(FirstBlockInfo.Bounds, StepProgressBarHitTest.ContentBlock))
                return FirstBlockInfo.CalcHitInfo(hitInfo);
            if(hitInfo.ContainsSet(SecondBlockInfo.Bounds, StepProgressBarHitTest.ContentBlock))
                return SecondBlockInfo.CalcHitInfo(hitInfo);
            // The result of this check is not used; hitInfo is returned whether or not the
            // indicator was hit.
            hitInfo.ContainsSet(IndicatorBounds, StepProgressBarHitTest.Indicator);
            return hitInfo;
        }
        internal void FlipConnectionPoints() {
            // Swaps only the two connector points; IndicatorBounds and the blocks stay where they
            // are.
            var tmp = FirstConnectionPoint;
            firstConnectionPoint = SecondConnectionPoint;
            secondConnectionPoint = tmp;
        }
        /// <summary>
        /// Mirrors every stored rectangle and point within ownerBounds, including the externally
        /// set progress point and both blocks. Values derived on demand from IndicatorBounds, such
        /// as the image and drawing rectangles, follow automatically.
        /// </summary>
        internal void RotateRects(Rectangle ownerBounds) {
            bounds = this.bounds.GetRTLRect(ownerBounds);
            indicatorBounds = this.indicatorBounds.GetRTLRect(ownerBounds);
            firstConnectionPoint = this.firstConnectionPoint.GetRTLPoint(ownerBounds);
            secondConnectionPoint = this.secondConnectionPoint.GetRTLPoint(ownerBounds);
            progressConnectionPoint = this.progressConnectionPoint.GetRTLPoint(ownerBounds);
            FirstBlockInfo.RotateRects(ownerBounds);
            SecondBlockInfo.RotateRects(ownerBounds);
        }
        public StepProgressBarItemOptions Options {
            get {
                // Reading Options merges lazily, so a change marked by SetOptionsDirty takes
                // effect on the next read.
                if(isOptionsDirty)
                    UpdateOptions();
                return options;
            }
        }
        StepProgressBarItemOptions CreateOptions() {
            return new StepProgressBarItemOptions(Item, false);
        }
        internal void SetOptionsDirty() {
            isOptionsDirty = true;
        }
        void UpdateOptions() {
            // The flag is cleared before Options is read below; otherwise the getter would call
            // UpdateOptions again without end.
            isOptionsDirty = false;
            // The DPI factor is applied before Combine so the merged values match the control's
            // current horizontal scale.
            Options.SetDpiScaleFactor(OwnerControl.ScaleDPI.ScaleFactorHorz);
            CombineOptions(OwnerControl.ItemOptions, Item.Options, OwnerControl.DefaultOptions);
        }
        void CombineOptions(StepProgressBarItemOptions controlOptions, StepProgressBarItemOptions itemOptions, DevExpress.XtraEditors.DefaultStepProgressBarItemOptions defaultOptions) {
            Options.Combine(controlOptions, itemOptions, defaultOptions);
        }
        /// <summary>
        /// Not read by any member in this class.
        /// </summary>
        bool IsHot { get { return State == ObjectState.Hot; } }
        bool AutoFitImage { get { return Options.Indicator.AutoFitImage == DefaultBoolean.True; } }
        public Rectangle Bounds { get { return bounds; } }
        public Size IndicatorSize { get { return indicatorSize; } }
        public IndicatorDrawMode IndicatorDrawMode {
            get { return IsActive ? Options.Indicator.ActiveStateDrawMode : Options.Indicator.InactiveStateDrawMode; }
        }
        public bool ShouldFillIndicator { get { return this.IndicatorDrawMode == IndicatorDrawMode.Full; } }
        public bool ShouldDrawDefaultIndicator { get { return this.IndicatorDrawMode != IndicatorDrawMode.None; } }
        public Rectangle IndicatorBounds { get { return indicatorBounds; } }
        public Point FirstConnectionPoint { get { return firstConnectionPoint; } }
        public Point SecondConnectionPoint { get { return secondConnectionPoint; } }
        /// <summary>
        /// Not computed by CalcRects; it holds whatever a caller last assigned, and RotateRects
        /// mirrors it along with the other points.
        /// </summary>
        public Point ProgressConnectionPoint { get { return progressConnectionPoint; } set { progressConnectionPoint = value; } }
        protected internal Size BestSize { get { return bestSize; } }
        public StepProgressBarItem Item { get { return item; } }
        public bool IsActive { get { return Item.IsActive; } }
        public bool InProgress { get { return Item.IsInProgress; } }
        public bool ShouldDrawConnectorInProgress() {
            return InProgress && !ControlViewInfo.IsSingleStepProgressMode;
        }
        public int Progress { get { return Item.Progress; } }
        /// <summary>
        /// Taken from the control's view info, so all items of one control share a single strategy
        /// instance.
        /// </summary>
        IStepProgressBarItemLayoutStrategy LayoutStrategy { get { return ControlViewInfo.ItemLayoutStrategy; } }
        internal StepProgressBarItemContentBlockViewInfo FirstBlockInfo { get { return Item.ContentBlock1.ViewInfo; } }
        internal StepProgressBarItemContentBlockViewInfo SecondBlockInfo { get { return Item.ContentBlock2.ViewInfo; } }
        internal int DistanceToBlock { get { return OwnerControl.IndicatorToContentBlockDistance; } }
        /// <summary>
        /// Also supplies the control-wide CompactItemsSizeInfo.MaxHalfs that the strategies use to
        /// align indicators.
        /// </summary>
        protected internal StepProgressBarViewInfo ControlViewInfo { get { return OwnerControl.ViewInfo; } }
        protected internal StepProgressBar OwnerControl { get { return Item.OwnerControl; } }
        internal IStepProgressBarCustomDraw CustomDrawOwner { get { return OwnerControl; } }
        private StepProgressBarItem item;
        private Color activeIndicatorPaintColor, inactiveIndicatorPaintColor;
        private Rectangle bounds;
        private Size indicatorSize;
        private Rectangle indicatorBounds;
        private Size bestSize;
        private Point firstConnectionPoint, secondConnectionPoint, progressConnectionPoint;
    }
    internal static class StepProgressBarItemLayoutStrategyFactory {
        /// <summary>
        /// Horizontal returns the horizontal strategy; every other Orientation value falls to the
        /// vertical one.
        /// </summary>
        public static IStepProgressBarItemLayoutStrategy CreateStrategy(Orientation orientation) {
            return orientation == Orientation.Horizontal
                ? (IStepProgressBarItemLayoutStrategy)new StepProgressBarItemHorizontalLayoutStrategy()
                : new StepProgressBarItemVerticalLayoutStrategy();
        }
    }
    abstract class StepProgressBarItemLayoutStrategyBase : IStepProgressBarItemLayoutStrategy {
        /// <summary>
        /// The size comes from the last best-size pass and the location from the
        /// orientation-specific override.
        /// </summary>
        public Rectangle CalcIndicatorBounds(StepProgressBarItemViewInfo vi) {
            Rectangle rect = Rectangle.Empty;
            rect.Size = vi.IndicatorSize;
            rect.Location = CalcIndicatorLocation(vi);
            return rect;
        }
        public Rectangle CalcFirstContentBlockBounds(StepProgressBarItemViewInfo vi) {
            return new Rectangle(CalcFirstContentBlockLocation(vi), vi.FirstBlockInfo.BestSize);
        }
        public Rectangle CalcSecondContentBlockBounds(StepProgressBarItemViewInfo vi) {
            return new Rectangle(CalcSecondContentBlockLocation(vi), vi.SecondBlockInfo.BestSize);
        }
        /// <summary>
        /// Returns the gap between the indicator edge and the connector end. Outside None mode a
        /// negative setting is raised to 0; in None mode it may go down to minus half the
        /// indicator, so -20 with a 24-pixel indicator becomes -12 and the connector reaches the
        /// centre. The value is then capped by GetMaxConnectorOffset, and a final 0 becomes -1,
        /// which makes the connector overlap the edge by one pixel.
        /// </summary>
        protected int GetConnectorOffset(StepProgressBarItemViewInfo vi) {
            int value = Math.Max(vi.Options.ConnectorOffset,
                vi.IndicatorDrawMode == IndicatorDrawMode.None ? GetMinConnectorOffsetForNoneIndicator(vi) : 0);
            value = Math.Min(value, GetMaxConnectorOffset(vi));
            return value == 0 ? -1 : value;
        }
        protected abstract Size CalcSizeCore(StepProgressBarItemViewInfo vi, Size firstBlockSize, Size secondBlockSize);
        protected abstract Point CalcIndicatorLocation(StepProgressBarItemViewInfo vi);
        protected abstract Point CalcFirstContentBlockLocation(StepProgressBarItemViewInfo vi);
        protected abstract Point CalcSecondContentBlockLocation(StepProgressBarItemViewInfo vi);
        public abstract Point CalcFirstConnectionPoint(StepProgressBarItemViewInfo vi);
        public abstract Point CalcSecondConnectionPoint(StepProgressBarItemViewInfo vi);
        protected abstract int GetMinConnectorOffsetForNoneIndicator(StepProgressBarItemViewInfo vi);
        protected abstract int GetMaxConnectorOffset(StepProgressBarItemViewInfo vi);
        public Size CalcBestSize(StepProgressBarItemViewInfo vi) {
            return CalcSizeCore(vi, vi.FirstBlockInfo.BestSize, vi.SecondBlockInfo.BestSize);
        }
        public Size CalcMinSize(StepProgressBarItemViewInfo vi) {
            // Passes false so each block returns its minimum without remeasuring its best size
            // first.
            return CalcSizeCore(vi, vi.FirstBlockInfo.CalcMinSize(false), vi.SecondBlockInfo.CalcMinSize(false));
        }
    }
    class StepProgressBarItemHorizontalLayoutStrategy : StepProgressBarItemLayoutStrategyBase {
        /// <summary>
        /// The width is taken by GetMaxSize over the three widths; the height comes from
        /// ApplyIndent over the stacked heights using the indicator-to-block gap.
        /// </summary>
        protected override Size CalcSizeCore(StepProgressBarItemViewInfo vi, Size firstBlockSize, Size secondBlockSize) {
            int itemsWidth = StepProgressBarLayoutHelper.GetMaxSize(
                firstBlockSize.Width, vi.IndicatorSize.Width, secondBlockSize.Width);
            int itemsHeight = StepProgressBarLayoutHelper.ApplyIndent(vi.OwnerControl.IndicatorToContentBlockDistance,
                firstBlockSize.Height, vi.IndicatorSize.Height, secondBlockSize.Height);
            return new Size(itemsWidth, itemsHeight);
        }
        protected sealed override Point CalcIndicatorLocation(StepProgressBarItemViewInfo vi) {
            // The indicator centre sits on the shared first half line (MaxHalfs.Item1), so
            // indicators in all items line up on one row whatever their text heights.
            int y = vi.Bounds.Y + vi.ControlViewInfo.CompactItemsSizeInfo.MaxHalfs.Item1 - vi.IndicatorSize.Height / 2;
            // The X coordinate centres the indicator horizontally within the item bounds.
            return new Point(vi.Bounds.GetCenterRect(vi.IndicatorSize).X, y);
        }
        protected override Point CalcFirstContentBlockLocation(StepProgressBarItemViewInfo vi) {
            // The first block is centred horizontally and placed above the indicator, with its
            // bottom edge one gap above the indicator's top.
            return new Point(vi.Bounds.GetCenterRect(vi.FirstBlockInfo.BestSize).X,
                vi.IndicatorBounds.Top - vi.DistanceToBlock - vi.FirstBlockInfo.BestSize.Height);
        }
        protected override Point CalcSecondContentBlockLocation(StepProgressBarItemViewInfo vi) {
            // The second block is placed one gap below the indicator's bottom and centred
            // horizontally.
            return new Point(vi.Bounds.GetCenterRect(vi.SecondBlockInfo.BestSize).X,
                vi.IndicatorBounds.Bottom + vi.DistanceToBlock);
        }
        public override Point CalcFirstConnectionPoint(StepProgressBarItemViewInfo vi) {
            // The left connector point sits at the indicator's vertical middle, moved outward by
            // the connector offset; a -1 offset puts it one pixel inside the left edge.
            return new Point(vi.IndicatorBounds.X - GetConnectorOffset(vi),
                vi.IndicatorBounds.Y + vi.IndicatorBounds.Height / 2);
        }
        public override Point CalcSecondConnectionPoint(StepProgressBarItemViewInfo vi) {
            return new Point(vi.IndicatorBounds.Right + GetConnectorOffset(vi),
                vi.IndicatorBounds.Y + vi.IndicatorBounds.Height / 2);
        }
        /// <summary>
        /// A negative value of half the indicator width lets a None-mode connector reach the
        /// indicator centre.
        /// </summary>
        protected override int GetMinConnectorOffsetForNoneIndicator(StepProgressBarItemViewInfo vi) {
            return -vi.IndicatorSize.Width / 2;
        }
        protected override int GetMaxConnectorOffset(StepProgressBarItemViewInfo vi) {
            // Caps the offset at half of the space between this indicator and the next one; a
            // 100-pixel item with a 24-pixel indicator and an indent of 10 allows (100 - 24 + 10)
            // / 2 = 43.
            return (vi.Bounds.Size.Width - vi.IndicatorSize.Width + vi.OwnerControl.ViewInfo.IndentBetweenItems) / 2;
        }
    }
    class StepProgressBarItemVerticalLayoutStrategy : StepProgressBarItemLayoutStrategyBase {
        /// <summary>
        /// The transpose of the horizontal case: widths go through ApplyIndent with the gap and
        /// heights through GetMaxSize.
        /// </summary>
        protected override Size CalcSizeCore(StepProgressBarItemViewInfo vi, Size firstBlockSize, Size secondBlockSize) {
            int itemsWidth = StepProgressBarLayoutHelper.ApplyIndent(vi.OwnerControl.IndicatorToContentBlockDistance,
                firstBlockSize.Width, vi.IndicatorSize.Width, secondBlockSize.Width);
            int itemsHeight = StepProgressBarLayoutHelper.GetMaxSize(
                firstBlockSize.Height, vi.IndicatorSize.Height, secondBlockSize.Height);
            return new Size(itemsWidth, itemsHeight);
        }
        protected sealed override Point CalcIndicatorLocation(StepProgressBarItemViewInfo vi) {
            // Uses the shared first half (MaxHalfs.Item1) as the X position of the indicator
            // centre, so indicators line up in one column whatever the block widths.
            int x = vi.Bounds.X + vi.ControlViewInfo.CompactItemsSizeInfo.MaxHalfs.Item1 - vi.IndicatorSize.Width / 2;
            return new Point(x, vi.Bounds.GetCenterRect(vi.IndicatorSize).Y);
        }
        protected override Point CalcFirstContentBlockLocation(StepProgressBarItemViewInfo vi) {
            // The first block sits to the left of the indicator, with its right edge one gap from
            // the indicator's left edge, and is centred vertically.
            return new Point(vi.IndicatorBounds.Left - vi.DistanceToBlock - vi.FirstBlockInfo.BestSize.Width,
                vi.Bounds.GetCenterRect(vi.FirstBlockInfo.BestSize).Y);
        }
        protected override Point CalcSecondContentBlockLocation(StepProgressBarItemViewInfo vi) {
            // The second block starts one gap to the right of the indicator and is centred
            // vertically.
            return new Point(vi.IndicatorBounds.Right + vi.DistanceToBlock,
                vi.Bounds.GetCenterRect(vi.SecondBlockInfo.BestSize).Y);
        }
        public override Point CalcFirstConnectionPoint(StepProgressBarItemViewInfo vi) {
            // The upper connector point is at the indicator's horizontal middle, above its top by
            // the connector offset.
            return new Point(vi.IndicatorBounds.X + vi.IndicatorBounds.Width / 2,
                vi.IndicatorBounds.Y - GetConnectorOffset(vi));
        }
        public override Point CalcSecondConnectionPoint(StepProgressBarItemViewInfo vi) {
            // The lower connector point is below the indicator's bottom by the same offset.
            return new Point(vi.IndicatorBounds.X + vi.IndicatorBounds.Width / 2,
                vi.IndicatorBounds.Bottom + GetConnectorOffset(vi));
        }
        protected override int GetMinConnectorOffsetForNoneIndicator(StepProgressBarItemViewInfo vi) {
            // A negative value of half the indicator height lets a None-mode connector reach the
            // indicator centre.
            return -vi.IndicatorSize.Height / 2;
        }
        protected override int GetMaxConnectorOffset(StepProgressBarItemViewInfo vi) {
            // Caps the offset at half of the vertical space between this indicator and the next
            // one, including the control's indent between items.
            return (vi.Bounds.Size.Height - vi.IndicatorSize.Height + vi.OwnerControl.ViewInfo.IndentBetweenItems) / 2;
        }
    }
}
