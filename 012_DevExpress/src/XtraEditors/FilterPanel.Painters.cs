/*
 * Nested painters measure and draw the parts of a FilterPanel: text, images and skin glyphs. The
 * helpers in FilterElementPainter lend an element the composite's GraphicsCache and right-to-left
 * flag for one measure or draw. They then create the element's own painter and clear the cache
 * again in a finally block. The image and text painters share one pattern: CalcObjectBounds
 * centres a content size inside the client rectangle, stores it in Content, and DrawObject draws
 * into that Content. An element wider than its slot gets a fade gradient toward the panel colour
 * over its trailing edge.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Diagnostics.CodeAnalysis;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Text;
using DevExpress.Data.Filtering;
using DevExpress.Data.ExpressionEditor;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
#pragma warning disable 1591
namespace DevExpress.XtraEditors {
    public partial class FilterPanel {
        protected abstract class FilterElementPainter : StyleObjectPainter {
            /// <summary>
            /// Draws the skin element with the given glyph index, using the client margin as glyph
            /// padding. It passes isHot as false, so a hot look can only come from the args state.
            /// It always returns true.
            /// </summary>
            protected virtual bool DrawGlyphBackground(FilterElementInfoArgs args, Rectangle bounds, int glyphIndex, SkinElement element) {
                SkinElementInfo info = new SkinElementInfo(element, bounds);
                info.GlyphIndex = glyphIndex;
                info.GlyphPadding = new SkinPaddingEdges(GetClientMargin(args));
                SetSkinBackgroundElementInfo(args, false, info);
                ObjectPainter.DrawObject(args.Cache, SkinElementPainter.Default, info);
                return true;
            }
             
            /// <summary>
            /// Picks the skin image frame from the state: 1 for hot, 2 for pressed, 4 for selected.
            /// Later checks overwrite earlier ones, so a hot and pressed element gets 2 and a
            /// selected one gets 4. Hot and pressed count only when the args are stateful and not
            /// stateless.
            /// </summary>
            void SetSkinBackgroundElementInfo(FilterElementInfoArgs args, bool isHot, SkinElementInfo info) {
                if(isHot)
                    info.ImageIndex = 1;
                if(!args.Stateless && args.Statefull) {
                    if((args.State & ObjectState.Hot) == ObjectState.Hot)
                        info.ImageIndex = 1;
                    if((args.State & ObjectState.Pressed) == ObjectState.Pressed)
                        info.ImageIndex = 2;
                }
                if(!args.Stateless && (args.State & ObjectState.Selected) == ObjectState.Selected) {
                    info.ImageIndex = 4;
                }
                // Each side flagged as trimmed loses its edge image parts, so the cut side shows
                // no border. For example, a Left flag removes Left, TopLeft and BottomLeft.
                FilterElementInfoArgs.Margins margins = args.GetTrimmedMargins();
                if(margins != 0) {
                    if((margins & FilterElementInfoArgs.Margins.Left) == FilterElementInfoArgs.Margins.Left) {
                        info.AllowedParts &= ~(SkinImagePart.Left | SkinImagePart.TopLeft | SkinImagePart.BottomLeft);
                    }
                    if((margins & FilterElementInfoArgs.Margins.Right) == FilterElementInfoArgs.Margins.Right) {
                        info.AllowedParts &= ~(SkinImagePart.Right | SkinImagePart.BottomRight | SkinImagePart.TopRight);
                    }
                }
            }
            /// <summary>
            /// Measures the element with the composite's cache and then resets its cache to null,
            /// even if measuring throws. The element therefore does not keep the borrowed cache
            /// after the call.
            /// </summary>
            protected Rectangle CalcElementMinBounds(CompositeElementInfoArgs args, FilterElementInfoArgs element) {
                element.Cache = args.Cache;
                element.RightToLeft = args.RightToLeft;
                try {
                    ObjectPainter painter = element.CreatePainter();
                    return painter.CalcObjectMinBounds(element);
                } finally {
                    element.Cache = null;
                }                
            }
            /// <summary>
            /// Calc runs before DrawObject so that the element's own painter lays out its bounds
            /// and content first.
            /// </summary>
            protected void DrawElement(CompositeElementInfoArgs args, FilterElementInfoArgs element) {
                element.Cache = args.Cache;
                element.RightToLeft = args.RightToLeft;
                try {
                    ObjectPainter painter = element.CreatePainter();                    
                    element.Calc(painter);
                    painter.DrawObject(element);
                } finally {
                    element.Cache = null;
                }
            }
            protected void DrawElementWithTrimming(CompositeElementInfoArgs args, Rectangle bounds, FilterElementInfoArgs element) {
                // Clips to the composite's content area so an overlong element cannot paint past
                // it. When the laid-out width is greater than the slot width, the fade overlay is
                // drawn over the overflow.
                using(GraphicsClipState state = args.Cache.ClipInfo.SaveAndSetClip(args.Content)) {
                    DrawElement(args, element);
                    if(element.Bounds.Width > bounds.Width) {
                        DrawTrimming(args.Cache, bounds, element);
                    }
                    args.Cache.ClipInfo.RestoreClip(state);
                }
            }
            /// <summary>
            /// Entry point for callers that hold only an ObjectPainter; a painter that is not a
            /// FilterElementPainter draws nothing here.
            /// </summary>
            protected internal static void DrawTrimming(ObjectPainter painter, FilterElementInfoArgs args) {
                FilterElementPainter elementPainter = painter as FilterElementPainter;
                if(elementPainter != null) {
                    elementPainter.DrawTrimming(args.Cache, args.Bounds, args);
                }
            }
            protected virtual void DrawTrimming(GraphicsCache cache, Rectangle bounds, FilterElementInfoArgs args) {
                // The fade strip is 30 pixels scaled for DPI and sits at the right end of bounds.
                // For example, bounds at X=10 with width 200 give a strip from X=180 to X=210.
                Int32 trimWidth = cache.ScaleDPI.ScaleHorizontal(30);
                Rectangle trimRect = new Rectangle(bounds.Right - trimWidth, bounds.Top, trimWidth, bounds.Height);
                // In right-to-left the strip is mirrored to the left end: the strip 180..210
                // inside bounds 10..210 moves to X=10.
                if(args.RightToLeft)
                    trimRect = UpdateRTL(trimRect, bounds);
                Color c = GetClipColor(cache, args);
                // The gradient goes from transparent to the panel colour toward the cut edge, and
                // is reversed in right-to-left, so the content fades out where it is clipped.
                Brush brush = args.RightToLeft ? cache.GetGradientBrush(trimRect, c, Color.Transparent, System.Drawing.Drawing2D.LinearGradientMode.Horizontal) :
                                                 cache.GetGradientBrush(trimRect, Color.Transparent, c, System.Drawing.Drawing2D.LinearGradientMode.Horizontal);
                cache.FillRectangle(brush, trimRect);
            }            
            /// <summary>
            /// Starts from SystemColors.Control. With an active skin it maps that colour through
            /// the common skin, then uses the grid filter panel's fade colour property if that skin
            /// element exists.
            /// </summary>
            protected virtual Color GetClipColor(GraphicsCache cache, FilterElementInfoArgs args) {
                Color targetColor = SystemColors.Control;
                if(!string.IsNullOrEmpty(cache.ActiveSkinName)) {
                    targetColor = CommonSkins.GetSkin(cache).GetSystemColor(targetColor);
                    SkinElement fpElement = GridSkins.GetSkin(cache)[GridSkins.SkinGridFilterPanel];
                    if(fpElement != null)
                        targetColor = fpElement.Properties.GetColor(CommonSkins.OptGridFilterPanelFadeColor, targetColor);
                }
                return targetColor;
            }
            /// <summary>
            /// Mirrors r horizontally inside bounds and keeps its width and vertical position. For
            /// example, r at X=20 with width 30 inside bounds X=0 with width 100 moves to X=50.
            /// </summary>
            protected static Rectangle UpdateRTL(Rectangle r, Rectangle bounds) {
                return new Rectangle(bounds.X + (bounds.Right - r.Right), r.Top, r.Width, r.Height);
            }
            /// <summary>
            /// Zeroes the left and/or right padding on each flagged side and leaves top and bottom
            /// as they are. Padding is a struct, so the caller's own value does not change.
            /// </summary>
            protected static Padding Trim(FilterElementInfoArgs.Margins margins, Padding margin) {
                    if((margins & FilterElementInfoArgs.Margins.Left) == FilterElementInfoArgs.Margins.Left) {
                        margin.Left = 0;
                    }
                    if((margins & FilterElementInfoArgs.Margins.Right) == FilterElementInfoArgs.Margins.Right) {
                        margin.Right = 0;
                    }
                return margin;
            }
        }
        /// <summary>
        /// Painter for elements that show an image from the ImageOptions a subclass supplies. The
        /// image size drives the layout, and the image is drawn over the filter panel glyph skin
        /// background.
        /// </summary>
        protected abstract class ImageElementPainter : FilterElementPainter {
            protected abstract ImageOptions GetImageOptions(FilterElementInfoArgs args);
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                Size size = GetImageOptions(args).GetImageSize();
                return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, size));
            }
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                Size size = GetImageOptions(args).GetImageSize();
                Rectangle bounds = GetObjectClientRectangle(args);
                // Centres the image in the client rectangle and keeps the result in Content, which
                // DrawObject reads back.
                args.Content = PlacementHelper.Arrange(size, bounds, ContentAlignment.MiddleCenter);
                return CalcBoundsByClientRectangle(args, args.Content);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                DrawSkinBackground(args, args.Bounds, false);
                // The image is always requested in the Normal state, whatever the element's state.
                Image im = GetImageOptions(args).GetImage(e.Cache, ObjectState.Normal);
                e.Cache.DrawImage(im, args.Content); 
            }
            protected override string GetBackgroundSkinElementName() {
                return CommonSkins.SkinFilterPanelGlyph;
            }
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), DefaultPadding);
            }
            /// <summary>
            /// Default padding passed to GetMargin: one pixel on the left and on the right.
            /// </summary>
            protected virtual Padding DefaultPadding { get { return new Padding(1, 0, 1, 0); } }
        }
        /// <summary>
        /// Painter for elements drawn entirely from a skin element's glyph strip. GlyphCount is the
        /// number of glyph images the subclass needs.
        /// </summary>
        protected abstract class GlyphElementPainter : FilterElementPainter {
            readonly int GlyphCount;
            protected GlyphElementPainter(int glyphCount) {
                GlyphCount = glyphCount;
            }
            protected abstract int GetGlyphIndex(FilterElementInfoArgs args);
            /// <summary>
            /// True only when the background skin element exists and has a glyph whose image holds
            /// at least GlyphCount images. For example, GlyphCount 3 needs an ImageCount of 3 or
            /// more.
            /// </summary>
            protected internal bool HasGlyph(FilterElementInfoArgs args) {
                SkinElement element = GetSkinBackground(args);
                if(element == null || element.Glyph == null) return false;
                return element.Glyph.HasImage && element.Glyph.ImageCount >= GlyphCount;
            }
            /// <summary>
            /// An index at or above GlyphCount is rejected before the skin is checked.
            /// </summary>
            protected internal bool HasGlyph(FilterElementInfoArgs args, int glyphIndex) {
                if(glyphIndex >= GlyphCount) return false;
                return HasGlyph(args);
            }
            /// <summary>
            /// The minimum size is the size of one image part of the glyph strip, wrapped by
            /// CalcBoundsByClientRectangle.
            /// </summary>
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                SkinElement element = GetSkinBackground(e as FilterElementInfoArgs);
                return CalcBoundsByClientRectangle(e, new Rectangle(Point.Empty, GetImagePartSize(e.Cache, element)));
            }
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                SkinElement element = GetSkinBackground(args);
                Rectangle bounds = GetObjectClientRectangle(args);
                args.Content = PlacementHelper.Arrange(GetImagePartSize(e.Cache, element), bounds, ContentAlignment.MiddleCenter);
                return CalcBoundsByClientRectangle(args, args.Content);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                // Draws into Bounds rather than Content; the subclass's glyph index selects the
                // image within the strip.
                DrawGlyphBackground(args, args.Bounds, GetGlyphIndex(args));
            }
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                return GetMargin(args, GetBackgroundSkinElementName(), DefaultPadding);
            }
            protected virtual Padding DefaultPadding { get { return Padding.Empty; } }

            Size GetImagePartSize(GraphicsCache cache, SkinElement element) {
                // Reads the part size inside a forced-DPI scope for the cache's scale factor, and
                // the scope is disposed before returning. The cache may be null, in which case no
                // scale factor is passed.
                using(var dpiForced = SafeForcedSkinElementDpiChange.Create(element, cache?.ScaleFactor, false)) {
                    return element.Glyph.ImagePartSize;
                }
            }
        }
        /// <summary>
        /// Painter for text elements. The subclass supplies the text, which is measured and drawn
        /// either as plain appearance text or through the HTML string painter when AllowHtmlDraw
        /// returns true.
        /// </summary>
        protected abstract class TextElementPainter : FilterElementPainter {
            protected abstract string GetText(FilterElementInfoArgs args);            
            protected virtual bool ShouldDrawBackground { get { return false; } }
            protected virtual bool AllowHtmlDraw(FilterElementInfoArgs args) { return false; }
            protected virtual Size CalcTextSize(FilterElementInfoArgs args) {
                string text = GetText(args);
                if(!AllowHtmlDraw(args)) {
                    return args.Appearance.CalcTextSizeInt(args.Cache, text, 1000);
                }
                // The HTML path lays out against an empty rectangle and uses the current link
                // colour, matching the path DrawText later uses.
                StringCalculateArgs calcArgs = new StringCalculateArgs(args.Cache, args.Appearance, text, Rectangle.Empty, args);
                calcArgs.HyperlinkColor = BaseControlViewInfo.GetLinkColorCore(args.Cache);
                return StringPainter.Default.Calculate(calcArgs).Bounds.Size;
            }
            public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                // Skin fore colour and font are applied before measuring, so the size is taken
                // with the font that will be drawn.
                ApplyForeColorAndFont(args);
                Size size = CalcTextSize(args);
                return CalcBoundsByClientRectangle(args, new Rectangle(Point.Empty, size));
            }
            public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                ApplyForeColorAndFont(args);
                Size size = CalcTextSize(args);
                Rectangle bounds = GetObjectClientRectangle(args);
                args.Content = PlacementHelper.Arrange(size, bounds, ContentAlignment.MiddleCenter);
                return CalcBoundsByClientRectangle(args, args.Content);
            }
            public override void DrawObject(ObjectInfoArgs e) {
                FilterElementInfoArgs args = e as FilterElementInfoArgs;
                if(ShouldDrawBackground) {
                    DrawSkinBackground(args, args.Bounds, false);
                }
                DrawText(args);
            }
            protected virtual void DrawText(FilterElementInfoArgs args) {
                string text = GetText(args);
                if(AllowHtmlDraw(args))
                    StringPainter.Default.DrawString(args.Cache, args.Appearance, text, args.Content, null, args);
                else
                    args.Appearance.DrawString(args.Cache, text, args.Content);
            }
            /// <summary>
            /// Without a background no skin margin applies, so the text uses the whole client
            /// rectangle.
            /// </summary>
            protected override Padding GetClientMargin(FilterElementInfoArgs args) {
                if(!ShouldDrawBackground) return Padding.Empty;
                return GetMargin(args, GetBackgroundSkinElementName(), Padding.Empty);
            }
            protected void ApplyForeColorAndFont(FilterElementInfoArgs args) {
                if(ShouldDrawBackground) {
                    ApplyForeColorAndFont(args, GetBackgroundSkinElementName());
                }
            }
            protected void ApplyForeColorAndFont(FilterElementInfoArgs args, Color color) {
                ApplyForeColorAndFont(args, GetBackgroundSkinElementName(), color);
            }
            protected void ApplyForeColorAndFont(FilterElementInfoArgs args, Color color, Color colorHot) {
                ApplyForeColorAndFont(args, GetBackgroundSkinElementName(), color, colorHot);
            }
            /// <summary>
            /// Uses colorHot when the state carries the Hot flag, otherwise color.
            /// </summary>
            protected void ApplyForeColorAndFont(FilterElementInfoArgs args, string skinElement, Color color, Color colorHot) {
                Boolean isHot = (args.State & ObjectState.Hot) == ObjectState.Hot;
                ApplyForeColorAndFont(args, skinElement, (isHot)? colorHot : color);
            }
            /// <summary>
            /// Acts only when a skin is active. A missing skin element falls back to the given
            /// colour. An existing element sets the appearance from the skin and ignores color.
            /// Without a skin, nothing changes.
            /// </summary>
            protected void ApplyForeColorAndFont(FilterElementInfoArgs args, string skinElement, Color color) {
                if(!string.IsNullOrEmpty(args.Cache.ActiveSkinName)) {
                    var element = CommonSkins.GetSkin(args.Cache)[skinElement];
                    if(element == null) {
                        args.Appearance.ForeColor = color;
                        return;
                    }
                    ApplyForeColorAndFont(args, element);
                }
            }
            /// <summary>
            /// Returns true only when a skin is active and the named element exists in the common
            /// skin.
            /// </summary>
            protected static internal bool ApplyForeColorAndFont(FilterElementInfoArgs args, string skinElement) {
                if(!string.IsNullOrEmpty(args.Cache.ActiveSkinName)) {
                    var element = CommonSkins.GetSkin(args.Cache)[skinElement];
                    if(element != null)
                        return ApplyForeColorAndFont(args, element);
                }
                return false;
            }
            /// <summary>
            /// Builds a fresh default appearance and lets the skin fill in its fore colour and
            /// font. For stateful args, a non-empty state fore colour from the skin wins. Assign
            /// then copies that result onto the element's appearance.
            /// </summary>
            protected static internal bool ApplyForeColorAndFont(FilterElementInfoArgs args, SkinElement element) {
                AppearanceDefault temp = args.CreateDefaultAppearance();
                element.ApplyForeColorAndFont(temp, args.Cache);
                if(!args.Stateless) {
                    Color fore = element.GetForeColor(args.State, false);
                    if (!fore.IsEmpty)
                        temp.ForeColor = fore;
                }
                args.Appearance.Assign(temp);
                return true;
            }
            protected static internal void DrawText(FilterElementInfoArgs args, string text) {
                // Draws into the full Bounds with the shared no-wrap format.
                args.Appearance.DrawString(args.Cache, text, args.Bounds, GetFormat(args));
            }
            /// <summary>
            /// Returns a rectangle for the unwrapped text. Its width is capped at the Bounds width
            /// and it is aligned to the left edge, or to the right edge in right-to-left. It starts
            /// one pixel above Bounds, its height is capped at maxHeight, and it is then shrunk by
            /// one pixel at top and bottom. Example: Bounds (0,10,50,20), text 80 wide, maxHeight
            /// 18 gives (0,9,50,18), then (0,10,50,16).
            /// </summary>
            protected static internal Rectangle CalcTextSize(FilterElementInfoArgs args, string text, int maxHeight) {
                SizeF sz = args.Appearance.CalcTextSize(args.Cache, GetFormat(args), text, 0);
                Int32 width = (Int32)sz.Width;
                if(args.Bounds.Width < width) {
                    width = args.Bounds.Width;
                }
                Int32 x = args.RightToLeft ? (args.Bounds.Right - width) : (args.Bounds.Left);
                Rectangle r = new Rectangle(x, args.Bounds.Y - 1, width, args.Bounds.Height);
                if(r.Height > maxHeight) r.Height = maxHeight;
                if(r.Width > width) r.Width = width;
                r.Inflate(0,-1);
                return r;
            }
            /// <summary>
            /// Shared no-wrap string format, so measuring and drawing wrap text the same way.
            /// </summary>
            static StringFormat GetFormat(FilterElementInfoArgs args) {
                return args.Appearance.GetStringFormat(TextOptions.DefaultOptionsNoWrapEx);
            }
        }
    }
    #pragma warning restore 1591
}
