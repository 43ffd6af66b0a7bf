/*
 * Paints several editors and the progress bar. The calendar header is drawn either by a header
 * painter or as a plain caption. The image combo box adjusts how its SVG palette is colorized.
 * ProgressBarPainter runs the editor-level pass: strips around the bar, the bar itself, its
 * caption and border. It hands the bar to a progress object painter through the view info's
 * ProgressInfo, whose Cache and Bounds are set for each call and restored afterwards. The skin
 * painters take chunk, flow-indicator and border images from skin elements, with horizontal and
 * vertical variants chosen by orientation.
 */
using System.Drawing;
using System.Drawing.Text;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Forms;
using DevExpress.Skins;
using DevExpress.Skins.XtraForm;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Drawing {
    public class CalendarObjectPainter : CalendarObjectPainterBase {
        protected override void DrawHeader(CalendarControlObjectInfoArgs e) {
            CalendarObjectViewInfo info = (CalendarObjectViewInfo)e.ViewInfo;
            // Classic and ClassicNew views render the full header through the paint style's header
            // painter; every other view only draws the caption text into the header's content
            // bounds.
            if (info.Calendar.ActualCalendarView == CalendarView.Classic || info.Calendar.ActualCalendarView == CalendarView.ClassicNew)
                info.CalendarInfo.PaintStyle.HeaderPainter.Draw(new CalendarHeaderInfoArgs() { Cache = e.Cache, Header = info.Header });
            else info.CalendarInfo.PaintStyle.CalendarHeaderAppearance.DrawString(e.Cache, info.Header.Caption, info.Header.ContentBounds);
        }
    }
    public class ImageComboBoxEditPainter : ButtonEditPainter {
        protected override DevExpress.Utils.Design.ISvgPaletteProvider GetSvgPalette(ButtonEditViewInfo be, ObjectState state, bool enabled) {
            ImageComboBoxEditViewInfo img = be as ImageComboBoxEditViewInfo;
            DevExpress.Utils.Design.ISvgPaletteProvider palette = base.GetSvgPalette(be, state, enabled);
            // The palette from the base painter is passed through EnsureColorizationMode with the
            // editor's SvgImageColorizationMode, so the image is colorized in the editor's mode.
            return SvgPaletteHelper.EnsureColorizationMode(palette, img.SvgImageColorizationMode);
        }
    }
    public class PopupContainerEditPainter : LookUpEditPainterBase {
        public PopupContainerEditPainter() { }
    }
    public class ProgressBarPainter : BaseEditPainter {
        /// <summary>
        /// Returning false makes DrawBorder paint the progress background before the border. This
        /// happens for the Windows XP border painter and the skin progress painter.
        /// </summary>
        protected override bool IsDrawBorderLast(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as ProgressBarBaseViewInfo;
            if (vi.BorderPainter is WindowsXPProgressBarBorderPainter) return false;
            if (vi.ProgressPainter is SkinProgressBarObjectPainter) return false;
            return true;
        }
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as ProgressBarBaseViewInfo;
            var progressBarVi = vi as ProgressBarViewInfo;
            if (progressBarVi != null) {
                // When the current clip area does not overlap the bar, the value-change animation
                // is stopped instead of being left to run.
                if (!info.Graphics.ClipBounds.IntersectsWith(progressBarVi.Bounds))
                    progressBarVi.StopValueChangeAnimation();
            }
            // The strips above and below the bar are filled only when the progress bounds differ
            // from the content rectangle.
            if (vi.ProgressBounds != vi.ContentRect)
                DrawProgressBarBackground(info);
            vi.ProgressInfo.UseForeColorIfNecessary = vi.UseForeColorIfNecessary;
            DrawSkinInplaceBackground(info);
            // In a selected cell of a focused grid, the bar takes the editor's paint appearance so
            // it matches the highlighted row.
            if(vi.InplaceType == Controls.InplaceType.Grid && vi.IsCellSelected && vi.IsGridFocused) 
                vi.ProgressInfo.SetAppearance(vi.PaintAppearance);
            ObjectPainter.DrawObject(info.Cache, vi.ProgressPainter, vi.ProgressInfo);
            // The caption is drawn only when ShowTitle is set and the display text is not empty.
            if (vi.Item.ShowTitle && vi.DisplayText.Length > 0) DrawString(info, vi.ProgressInfo.TextOrientation);
            if (progressBarVi != null) {
                // The percent just painted is stored after drawing, so it reflects what is on
                // screen.
                progressBarVi.LastDrawPercents = progressBarVi.ProgressInfo.Percent;
            }
        }
        private void DrawProgressBarBackground(ControlGraphicsInfoArgs info) {
            var vi = info.ViewInfo as ProgressBarBaseViewInfo;
            if (!vi.FillBackground) return;
            var r = vi.ContentRect;
            // Example: ContentRect Y=0, Height=20 and ProgressBounds Y=5, Height=10 give a top
            // strip at Y=0 with Height=5, then a bottom strip at Y=15 with Height=5. A bar
            // touching an edge yields a zero-height strip.
            r.Height = vi.ProgressBounds.Y - vi.ContentRect.Y;
            vi.PaintAppearance.FillRectangle(info.Cache, r);
            r.Y = vi.ProgressBounds.Bottom;
            r.Height = vi.ContentRect.Bottom - r.Y;
            vi.PaintAppearance.FillRectangle(info.Cache, r);
        }
        /// <summary>
        /// Maps text orientation to a rotation angle. Default is 270 for a vertical bar and 0
        /// otherwise, VerticalUpwards is 270 and VerticalDownwards is 90. Any other value gives 0.
        /// </summary>
        int GetAngleByProgressBarObjectInfoArgs(ProgressBarObjectInfoArgs info) {
            switch(info.TextOrientation) {
                case TextOrientation.Default:
                    if (info.IsVertical) return 270;
                    break;
                case TextOrientation.VerticalUpwards:
                    return 270;
                case TextOrientation.VerticalDownwards:
                    return 90;
            }
            return 0;
        }
        /// <summary>
        /// The same text is drawn over the whole ContentRect up to three times, each pass clipped
        /// to one region. The empty regions use the fore brush and the filled region uses the
        /// second fore brush, so the text changes color where the bar passes beneath it.
        /// </summary>
        protected virtual void DrawString(ControlGraphicsInfoArgs info, TextOrientation orientation) {
            ProgressBarBaseViewInfo vi = info.ViewInfo as ProgressBarBaseViewInfo;
            var xs = GetAngleByProgressBarObjectInfoArgs(vi.ProgressInfo);
            var nfBrush = vi.ProgressAppearance.GetForeBrush(info.Cache);
            var fBrush = vi.ProgressAppearance.GetFore2Brush(info.Cache);
            var cache = info.Cache;
            // The current float clip is truncated to an integer rectangle and installed. The saved
            // state lets the finally block undo the per-region SetClip calls below.
            var ci = cache.ClipInfo.Graphics.ClipBounds;
            var clip = new Rectangle((int)ci.X, (int)ci.Y, (int)ci.Width, (int)ci.Height);
            var clipStorage = cache.ClipInfo.SaveAndSetClip(clip);
            try {
                // With zero-height progress bounds, no region split is done and the text is drawn
                // once with the unfilled brush.
                if (vi.ProgressInfo.ProgressBounds.Height == 0)
                    cache.DrawVString(vi.DisplayText, vi.PaintAppearance.Font, nfBrush, vi.ContentRect, vi.StrFormat, xs);
                else {
                    var rect = clip;
                    rect.Intersect(vi.ProgressInfo.ProgressBounds);
                    // Progress and empty bounds are recalculated before being used as clip
                    // regions, so the clipping matches the current value.
                    vi.ProgressPainter.CalcProgressBounds(vi.ProgressInfo);
                    vi.ProgressPainter.CalcEmptyBounds(vi.ProgressInfo);
                    vi.ProgressPainter.CalcEmptyBounds2(vi.ProgressInfo);
                    // Each pass runs only when its region has positive width and SetClip returns
                    // true.
                    if (vi.ProgressInfo.EmptyBounds.Width > 0 && cache.ClipInfo.SetClip(vi.ProgressInfo.EmptyBounds))
                        cache.DrawVString(vi.DisplayText, vi.PaintAppearance.Font, nfBrush, vi.ContentRect, vi.StrFormat, xs);
                    if (vi.ProgressInfo.EmptyBounds2.Width > 0 && cache.ClipInfo.SetClip(vi.ProgressInfo.EmptyBounds2))
                        cache.DrawVString(vi.DisplayText, vi.PaintAppearance.Font, nfBrush, vi.ContentRect, vi.StrFormat, xs);
                    if (vi.ProgressInfo.ProgressBounds.Width > 0 && cache.ClipInfo.SetClip(vi.ProgressInfo.ProgressBounds))
                        cache.DrawVString(vi.DisplayText, vi.PaintAppearance.Font, fBrush, vi.ContentRect, vi.StrFormat, xs);
                }
            }
            finally {
                // Restoring in finally keeps the caller's clip even if drawing throws.
                cache.ClipInfo.RestoreClipRelease(clipStorage);
            }
        }
        /// <summary>
        /// With a filled background, the base adornments are used. Otherwise only the error icon is
        /// drawn, and nothing is drawn when its bounds are empty. When there is an owner editor, it
        /// paints the icon's background first.
        /// </summary>
        protected override void DrawAdornments(ControlGraphicsInfoArgs info) {
            ProgressBarBaseViewInfo vi = info.ViewInfo as ProgressBarBaseViewInfo;
            if (vi.FillBackground) {
                base.DrawAdornments(info);
                return;
            }
            else {
                if (vi.ErrorIconBounds.IsEmpty) return;
                if (vi.OwnerEdit != null) vi.OwnerEdit.PaintErrorIconBackground(info.Graphics, vi.ErrorIconBounds);
                DrawErrorIcon(info);
            }
        }
        /// <summary>
        /// ProgressInfo is pointed at the current cache and the full control bounds for the
        /// progress painter's background call. Its bounds are restored and its cache cleared
        /// afterwards, so the info keeps no cache past this draw.
        /// </summary>
        protected virtual void DrawBackground(ControlGraphicsInfoArgs info) {
            ProgressBarBaseViewInfo vi = info.ViewInfo as ProgressBarBaseViewInfo;
            Rectangle prev = vi.ProgressInfo.Bounds;
            try {
                vi.ProgressInfo.Cache = info.Cache;
                vi.ProgressInfo.Bounds = info.Bounds;
                vi.ProgressPainter.DrawBackground(vi.ProgressInfo);
            }
            finally {
                vi.ProgressInfo.Cache = null;
                vi.ProgressInfo.Bounds = prev;
            }
        }
        protected override void DrawBorder(ControlGraphicsInfoArgs info) {
            ProgressBarBaseViewInfo vi = info.ViewInfo as ProgressBarBaseViewInfo;
            // The original bounds are captured before the XP border branch widens them, so they
            // can be put back in the finally block.
            Rectangle rect = vi.ProgressInfo.Bounds;
            if (!IsDrawBorderLast(info)) DrawBackground(info);
            if (vi.BorderPainter is WindowsXPProgressBarBorderPainter) {
                try {
                    vi.ProgressInfo.Cache = info.Cache;
                    vi.ProgressInfo.Bounds = info.Bounds;
                    vi.BorderPainter.DrawObject(vi.ProgressInfo);
                }
                finally {
                    vi.ProgressInfo.Cache = null;
                    vi.ProgressInfo.Bounds = rect;
                }
            }
            else base.DrawBorder(info);
        }
    }
    public class SkinProgressBarObjectPainter : ProgressBarObjectPainter {
        private DevExpress.Skins.ISkinProvider provider;
        public SkinProgressBarObjectPainter(DevExpress.Skins.ISkinProvider provider) { this.provider = provider; }
        /// <summary>
        /// The chunk size comes from the skin chunk image. Without an image, the base size is used.
        /// A stretched image returns 0, and otherwise the first frame's height (vertical) or width
        /// (horizontal) is returned.
        /// </summary>
        protected override int GetChunkSize(ProgressBarObjectInfoArgs e) {
            SkinElement el = EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinProgressChunkVert: EditorsSkins.SkinProgressChunk];
            if (el.Image == null || el.Image.Image == null) return base.GetChunkSize(e);
            if (el.Image.Stretch == SkinImageStretch.Stretch) return 0;
            Rectangle r = el.Image.GetImageBounds(0);
            return e.IsVertical ? r.Height : r.Width;
        }
        protected override void DrawBroken(ProgressBarObjectInfoArgs e, Rectangle pb) {
            DrawSkinnedBar(e, pb);
        }
        protected override void DrawSolid(ProgressBarObjectInfoArgs e, Rectangle pb) {
            DrawSkinnedBar(e, pb);
        }
        /// <summary>
        /// The chunk element is laid over the whole Bounds but clipped to progressBarRect, so only
        /// the filled part shows. With UseForeColorIfNecessary, the focused chunk element is
        /// preferred when the skin defines it.
        /// </summary>
        protected virtual void DrawSkinnedBar(ProgressBarObjectInfoArgs e, Rectangle progressBarRect) {
            e.ProgressBounds = progressBarRect;
            SkinElementInfo info = null;
            var useForeColorIfNecessary = e.UseForeColorIfNecessary;
            if (useForeColorIfNecessary) {
                SkinElement el = EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinFocusedProgressChunkVert : EditorsSkins.SkinFocusedProgressChunk];
                if (el != null)
                    info = new SkinElementInfo(el, e.Bounds);
            }
            if (info == null) {
                SkinElement el = EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinProgressChunkVert : EditorsSkins.SkinProgressChunk];
                info = new SkinElementInfo(el, e.Bounds);
                // When the normal chunk is used for a focused row and the skin sets
                // OptUseForeColorInFocusedRow, the image is recolored with the appearance's fore
                // color at full alpha.
                if (useForeColorIfNecessary && el!=null && el.Properties.GetBoolean(EditorsSkins.OptUseForeColorInFocusedRow, false)) {
                    info.ColorMatrix = ImageColorizer.GetColorMatrix(e.Appearance.ForeColor, 255);
                }
            }
            info.BackAppearance = e.BackAppearance;
            info.Bounds = e.Bounds;
            // The clip set here is released right after the element is painted, so later drawing
            // is not limited to the bar rectangle.
            var state = e.Cache.SaveAndSetClip(progressBarRect, true);
            ObjectPainter.DrawObject(e.Cache,SkinElementPainter.Default, info);
            e.Cache.RestoreClipRelease(state);
        }
        public override void DrawBackground(ProgressBarObjectInfoArgs ee) {
            if (ee.FillBackground)
                ee.BackAppearance.DrawBackground(ee.Cache, ee.Bounds);
        }
        public override void DrawObject(ObjectInfoArgs e) {
            ProgressBarObjectInfoArgs ee = e as ProgressBarObjectInfoArgs;
            DrawBar(ee);
        }
        /// <summary>
        /// Broken (chunked) drawing is disabled for the skinned bar.
        /// </summary>
        protected override bool AllowBroken {
            get {
                return false;
            }
        }
        /// <summary>
        /// The minimum size is read from the chunk element's MinSize while its DPI is forced to the
        /// cache's scale factor. The using block ends that forced change once the size is read.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            ProgressBarObjectInfoArgs ee = e as ProgressBarObjectInfoArgs;
            SkinElement el = EditorsSkins.GetSkin(provider)[ee.IsVertical ? EditorsSkins.SkinProgressChunkVert : EditorsSkins.SkinProgressChunk];
            using (var sizeChange = Skins.SafeForcedSkinElementDpiChange.Create(el, e.Cache?.ScaleFactor, false)) {
                return new Rectangle(Point.Empty, el.Size.MinSize);
            }
        }
        /// <summary>
        /// The flow indicator prefers the focused element when UseForeColorIfNecessary is set,
        /// falls back to the normal one, and draws nothing if the skin has neither. Its rectangle
        /// comes from CalcAnimation.
        /// </summary>
        protected override void DrawAnimation(ProgressBarObjectInfoArgs e, Rectangle pb) {
            SkinElement el = null;
            if (e.UseForeColorIfNecessary)
                el = EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinFocusedProgressFlowIndicatorVert : EditorsSkins.SkinFocusedProgressFlowIndicator];
            if (el == null)
                el = EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinProgressFlowIndicatorVert : EditorsSkins.SkinProgressFlowIndicator];
            if (el == null) return;
            Rectangle indicatorRect = CalcAnimation(e, pb);
            SkinElementInfo info = new SkinElementInfo(el, indicatorRect);
            info.BackAppearance = e.BackAppearance;
            info.Bounds = indicatorRect;
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
        }

        /// <summary>
        /// The indicator length is the normal flow indicator's minimum size along the bar's axis:
        /// height when vertical, width otherwise. It is read under the cache's scale factor.
        /// </summary>
        protected override int CalcFlowIndicatorLength(ProgressBarObjectInfoArgs e, Rectangle pb) {
            SkinElementInfo indicatorInfo = new SkinElementInfo(EditorsSkins.GetSkin(provider)[e.IsVertical ? EditorsSkins.SkinProgressFlowIndicatorVert : EditorsSkins.SkinProgressFlowIndicator], Rectangle.Empty);
            using (var sizeChange = Skins.SafeForcedSkinElementDpiChange.Create(indicatorInfo.Element, e.Cache?.ScaleFactor, false)) {
                return e.IsVertical ? indicatorInfo.Element.Size.MinSize.Height : indicatorInfo.Element.Size.MinSize.Width;
            }
        }
    }

    public class SkinMarqueeProgressBarObjectPainter : SkinProgressBarObjectPainter {
        public SkinMarqueeProgressBarObjectPainter(DevExpress.Skins.ISkinProvider provider) : base(provider) { }

        /// <summary>
        /// Args that are not marquee args produce an empty rectangle. Marquee args get the
        /// moving-block bounds from CalcMarqueProgressBounds.
        /// </summary>
        public override Rectangle CalcProgressBounds(ProgressBarObjectInfoArgs e) {
            MarqueeProgressBarObjectInfoArgs ea = e as MarqueeProgressBarObjectInfoArgs;
            if (ea == null) return Rectangle.Empty;
            return CalcMarqueProgressBounds(ea);
        }
    }
    public class SkinProgressBorderPainter : SkinBorderPainter {
        /// <summary>
        /// Set once in the constructor; it selects the horizontal or vertical border element in
        /// CreateInfo.
        /// </summary>
        bool horz;
        /// <summary>
        /// GetHorz and GetVert each create a new painter for the given provider, fixed to one
        /// orientation.
        /// </summary>
        public static SkinProgressBorderPainter GetHorz(DevExpress.Skins.ISkinProvider provider) { return new SkinProgressBorderPainter(provider, true); }
        public static SkinProgressBorderPainter GetVert(DevExpress.Skins.ISkinProvider provider) { return new SkinProgressBorderPainter(provider, false); }
        public SkinProgressBorderPainter(DevExpress.Skins.ISkinProvider provider, bool horz) : base(provider) { this.horz = horz; }
        protected bool IsHorz { get { return horz; } }
        protected override SkinElementInfo CreateInfo(ObjectInfoArgs e) {
            return new SkinElementInfo(EditorsSkins.GetSkin(Provider)[IsHorz ? EditorsSkins.SkinProgressBorder : EditorsSkins.SkinProgressBorderVert]);
        }
    }
}
