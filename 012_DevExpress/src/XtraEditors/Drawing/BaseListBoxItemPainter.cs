/*
 * Paints one list box item and supplies the padding, text-rectangle and color metrics that item
 * layout relies on. DrawObject fixes the order: first the item bar (background and focus
 * rectangle), then either tile template content or the text with search matches and the
 * incremental-search prefix, then any context buttons on top. The abstract base holds that
 * pipeline and the shared text logic. ListBoxItemPainter fills the background from the item
 * appearance. ListBoxSkinItemPainter draws a skin element image picked from the item state, and
 * takes its margins and text colors from that element.
 */
using System;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using DevExpress.Utils.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Text;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Data;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.TableLayout;
namespace DevExpress.XtraEditors.Drawing {
    /// <summary>
    /// Subclasses supply the bar, the text rectangle, match drawing and prefix highlighting. The
    /// base class decides when each of them runs.
    /// </summary>
    public abstract class BaseListBoxItemPainter : ObjectPainter {
        /// <summary>
        /// Created the first time context buttons are drawn, then reused for every later item this
        /// painter draws.
        /// </summary>
        private ContextItemCollectionPainter contextItemPainter;
        /// <summary>
        /// Inverts each RGB channel and forces alpha to 255. For example (200, 30, 0) becomes (55,
        /// 225, 255). DrawFocusRect pairs it with the back color so the focus rectangle contrasts
        /// with the fill.
        /// </summary>
        public static Color GetContrastColor(Color color) {
            return Color.FromArgb(255 - color.R, 255 - color.G, 255 - color.B);
        }
        /// <summary>
        /// Expects a ListBoxItemObjectInfoArgs. The bar is painted first so that text, tile content
        /// and context buttons draw over it.
        /// </summary>
        public override void DrawObject(ObjectInfoArgs e) {
            ListBoxItemObjectInfoArgs args = e as ListBoxItemObjectInfoArgs;
            DrawItemBar(args);
            if(args.ViewInfo.IsTemplateMode)
                DrawTileContent(args);
            else
                DrawItemText(args);
            DrawItemContextButton(args);
        }
        protected virtual void DrawItemContextButton(ListBoxItemObjectInfoArgs args)
        {
            // Items with no context button view info get no buttons.
            if(args.ContextButtonsViewInfo == null)
                return;
            contextItemPainter = contextItemPainter ?? new ContextItemCollectionPainter();
            // The buttons are laid out and drawn within the item's full Bounds, not its text
            // rectangle.
            contextItemPainter.Draw(new ContextItemCollectionInfoArgs(args.ContextButtonsViewInfo, args.Cache, args.Bounds));
        }
        /// <summary>
        /// The subclass supplies the text rectangle, which UpdateTextRect then clips against the
        /// action area. In the HTML branch, markup is stripped before matching so the ranges refer
        /// to visible characters. The plain branch matches the raw ItemText and can also draw the
        /// incremental-search prefix over the text it just drew.
        /// </summary>
        protected virtual void DrawItemText(ListBoxItemObjectInfoArgs e) {
            Rectangle item_text_rect = CalcItemTextRectangle(e);
            item_text_rect = UpdateTextRect(e, item_text_rect);
            StringFormat format;
            if(e.IsHtmlDrawText) {
                string displayText = StringPainter.Default.RemoveFormat(e.ItemText,false);
                DisplayTextHighlightRangeArgs ranges = e.ViewInfo.GetMatchedRanges(e.SearchMember, displayText);
                DrawItemHtmlText(e, item_text_rect, ranges);
            } else {
                format = e.PaintAppearance.GetStringFormat(e.ViewInfo.DefaultTextOptions);
                DisplayTextHighlightRangeArgs ranges = e.ViewInfo.GetMatchedRanges(e.SearchMember, e.ItemText);
                // Null ranges mean the search found nothing, so the text is drawn once in the
                // normal appearance.
                if(ranges != null) {
                    DrawItemMatches(e, item_text_rect, format, ranges);
                }
                else {
                    e.PaintAppearance.DrawString(e.Cache, e.ItemText, item_text_rect, format);
                }
                // Runs after the text so the prefix box covers the first characters already drawn.
                if(e.HighlightCharsCount > 0) {
                    DrawItemHighlight(e, item_text_rect, format);
                }
            }
        }
        /// <summary>
        /// Lays out the HTML string with the state-dependent link color, then applies the two
        /// virtual color hooks to the layout before drawing.
        /// </summary>
        protected virtual void DrawItemHtmlText(ListBoxItemObjectInfoArgs e, Rectangle textRect, DisplayTextHighlightRangeArgs matchedRanges) {
            StringInfo info = StringPainter.Default.Calculate(e.Cache, e.PaintAppearance, e.ViewInfo.DefaultTextOptions, GetLinkColor(e), e.ItemText, textRect, e.GetHtmlContext());
            info.AutoCorrectForeColor = GetAutoCorrectForeColor(e);
            info.UseHighlightTextColorForDXSkinColors = GetUseHighlightTextColorForDXSkinColors(e);
            DrawItemHtmlTextCore(e, textRect, matchedRanges, info);
        }
        /// <summary>
        /// When the layout turns out to be a simple string, it reuses the plain multicolor match
        /// drawing and skips HTML rendering entirely. Otherwise the match colors are merged into
        /// the layout and it is drawn once.
        /// </summary>
        protected virtual void DrawItemHtmlTextCore(ListBoxItemObjectInfoArgs e, Rectangle textRect, DisplayTextHighlightRangeArgs matchedRanges, StringInfo info) {
            if(matchedRanges != null) {
                if(info.SimpleString) {
                    DrawItemMatches(e, textRect, e.PaintAppearance.GetStringFormat(e.ViewInfo.DefaultTextOptions), matchedRanges);
                    return;
                }
                AppearanceDefault appearance = GetMatchedHtmlTextAppearance(e);
                StringPainter.Default.ApplyMatch(info, matchedRanges.Ranges, appearance.BackColor, appearance.ForeColor);
            }
            StringPainter.Default.DrawString(e.Cache, info);
        }
        protected virtual Color GetLinkColor(ListBoxItemObjectInfoArgs e) {
            Color color = e.ViewInfo.LinkColor;
            // Selected items get the system HighlightText color as the link color.
            // Only items that are not selected keep the view info's LinkColor.
            if((e.ItemState & DrawItemState.Selected) == DrawItemState.Selected)
                color = LookAndFeelHelper.GetSystemColor(e.ViewInfo.LookAndFeel, SystemColors.HighlightText);
            return color;
        }
        /// <summary>
        /// Default leaves fore color correction to the string painter's default.
        /// </summary>
        protected virtual DefaultBoolean GetAutoCorrectForeColor(ListBoxItemObjectInfoArgs e) {
            return DefaultBoolean.Default;
        }
        /// <summary>
        /// Default is false; the skin painter turns it on only for selected items whose skin
        /// element has a "Selected" SVG palette.
        /// </summary>
        protected virtual bool GetUseHighlightTextColorForDXSkinColors(ListBoxItemObjectInfoArgs e) {
            return false;
        }
        /// <summary>
        /// Template mode hands painting to the tile engine's painter and does nothing when either
        /// the templated item info or the engine is missing. Matched strings are refreshed before
        /// drawing so search hits appear in the template. The focus rectangle is added only when
        /// the template item can draw a background.
        /// </summary>
        protected virtual void DrawTileContent(ListBoxItemObjectInfoArgs e) {
            TemplatedItemViewInfo tileItemViewInfo = e.TileItemInfo as TemplatedItemViewInfo;
            ITileControl owner = e.ViewInfo.TileEngine;
            if(tileItemViewInfo == null || owner == null) return;
            tileItemViewInfo.UpdateElementsMatchedString(e.ViewInfo);
            owner.SourcePainter.DrawItem(new TileControlInfoArgs(e.Cache, owner.ViewInfo), e.TileItemInfo);
            if(tileItemViewInfo.CanDrawBackground()) DrawFocusRect(e);
        }
        /// <summary>
        /// Cuts the text so it ends 3 pixels before the action area. For example, text X=10,
        /// Width=200 (Right=210) with ActionBounds.X=180 gives Width = 180 - 10 - 3 = 167. Math.Max
        /// keeps the width at 0 when the action area starts at or left of the text. An empty or
        /// non-overlapping action area leaves the rectangle unchanged.
        /// </summary>
        protected virtual Rectangle UpdateTextRect(ListBoxItemObjectInfoArgs e, Rectangle textRect) {
            if(e.ActionBounds.IsEmpty) return textRect;
            if(!e.ActionBounds.IntersectsWith(textRect)) return textRect;
            if(textRect.Right > e.ActionBounds.X)
                textRect.Width = Math.Max(0,e.ActionBounds.X - textRect.X - 3);
            return textRect;
        }
        /// <summary>
        /// The base version passes no skin provider; the skin painter overrides this to pass the
        /// view's LookAndFeel.
        /// </summary>
        protected virtual AppearanceDefault GetMatchedHtmlTextAppearance(ListBoxItemObjectInfoArgs e) {
            return LookAndFeelHelper.GetHighlightSearchAppearance((ISkinProvider)null, true);
        }
        /// <summary>
        /// Clamps to the text length so Substring cannot run past the end. A count of 5 on "abc"
        /// yields "abc".
        /// </summary>
        protected string GetHighlightText(ListBoxItemObjectInfoArgs e) {
            int count = Math.Min(e.HighlightCharsCount, e.ItemText.Length);
            return e.ItemText.Substring(0, count);
        }
        /// <summary>
        /// The box spans the measured prefix width plus 1 pixel and the item height minus 1 pixel
        /// at top and bottom. With left-to-right text it starts 1 pixel left of the text, so
        /// Left=10 and a prefix width of 23.7 give X=9, Width=24. With right-to-left text it starts
        /// where the full measured text begins, counted back from textRect.Right.
        /// </summary>
        protected Rectangle CalcHighlightBounds(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format, string highlightText) {
            SizeF sizeHighlight = e.PaintAppearance.CalcTextSize(e.Cache, format, highlightText, textRect.Width);
            if(e.ViewInfo.RightToLeft) {
                SizeF sizeText = e.PaintAppearance.CalcTextSize(e.Cache, format, e.ItemText, textRect.Width);
                return new Rectangle(textRect.Right - ((int)sizeText.Width) - 1, e.Bounds.Y + 1, ((int)sizeHighlight.Width) + 1, e.Bounds.Height - 2);
            }
            return new Rectangle(textRect.Left - 1, e.Bounds.Y + 1, ((int)sizeHighlight.Width) + 1, e.Bounds.Height - 2);
        }
        /// <summary>
        /// Horizontal is the sum of left and right padding, scaled for DPI.
        /// </summary>
        public virtual int GetHorzPadding(ListBoxItemObjectInfoArgs e) {
            return e.ViewInfo.ScaleInteger(e.Padding.Horizontal);
        }
        /// <summary>
        /// Vertical is the sum of top and bottom padding, scaled for DPI.
        /// </summary>
        public virtual int GetVertPadding(ListBoxItemObjectInfoArgs e) {
            return e.ViewInfo.ScaleInteger(e.Padding.Vertical);
        }
        /// <summary>
        /// Scales each edge separately, unlike the two summed values above.
        /// </summary>
        protected internal virtual Padding GetItemPadding(ListBoxItemObjectInfoArgs e) {
            return e.ViewInfo.ScalePaddingInternal(e.Padding);
        }
        public virtual Color GetItemForeColor(ListBoxItemObjectInfoArgs e, ObjectState state, Color defaultColor) { return defaultColor; }
        public virtual Color GetItemBackColor(ListBoxItemObjectInfoArgs e, ObjectState state, Color defaultColor) { return defaultColor; }
        /// <summary>
        /// The base painter has no skin, so it reports no skin padding.
        /// </summary>
        protected internal virtual SkinPaddingEdges GetSkinItemPadding(BaseListBoxViewInfo viewInfo, bool onlyForAdvacedMode) { return SkinPaddingEdges.Empty; }
        protected abstract void DrawItemMatches(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format, DisplayTextHighlightRangeArgs rangesInfo);
        protected abstract void DrawItemHighlight(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format);
        protected internal abstract void DrawItemBar(ListBoxItemObjectInfoArgs e);
        protected abstract Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e);
        /// <summary>
        /// Gives code in the same assembly access to the protected text-rectangle calculation.
        /// </summary>
        internal Rectangle GetItemTextRectangle(ListBoxItemObjectInfoArgs e) {
            return CalcItemTextRectangle(e);
        }
        /// <summary>
        /// Null means images are drawn without a palette; the skin painter returns the palette of
        /// its skin element for the given state.
        /// </summary>
        public virtual DevExpress.Utils.Design.ISvgPaletteProvider GetSvgPalette(BaseListBoxViewInfo viewInfo, ObjectState state) {
            return null;
        }
        /// <summary>
        /// Drawn only when the args allow it and the item state carries the Focus flag. It is
        /// outlined in the back color and its inverted contrast color.
        /// </summary>
        protected virtual void DrawFocusRect(ListBoxItemObjectInfoArgs e) {
            if(e.DrawFocusRect && (e.ItemState & DrawItemState.Focus) != 0) {
                e.Cache.DrawFocusRectangle(e.Bounds, e.PaintAppearance.BackColor, GetContrastColor(e.PaintAppearance.BackColor));
            }
        }
    }
    /// <summary>
    /// Non-skin painter: fills items from their appearance and uses fixed default indents.
    /// </summary>
    public class ListBoxItemPainter : BaseListBoxItemPainter {
        /// <summary>
        /// Used instead of an empty item Padding: 2 pixels on every side before scaling.
        /// </summary>
        static readonly Padding DefaultItemPadding = new Padding(2);
        /// <summary>
        /// Default left and right text indent in unscaled pixels.
        /// </summary>
        const int fHorzTextIndent = 2;
        /// <summary>
        /// Items backed by an HTML element are not filled here, but they still get the focus
        /// rectangle.
        /// </summary>
        protected internal override void DrawItemBar(ListBoxItemObjectInfoArgs e) {
            bool isHtmlElement = e.TileItemInfo?.HtmlElement != null;
            if(!isHtmlElement) e.PaintAppearance.FillRectangle(e.Cache, e.Bounds);
            DrawFocusRect(e);
        }
        /// <summary>
        /// Draws the whole string once, with matched ranges in the search appearance's fore and
        /// back colors.
        /// </summary>
        protected override void DrawItemMatches(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format, DisplayTextHighlightRangeArgs rangesInfo) {
            AppearanceDefault appearance = GetMatchedHtmlTextAppearance(e);
            e.Cache.Paint.DrawMultiColorString(e.Cache, textRect, e.ItemText, rangesInfo, e.PaintAppearance, format, appearance.ForeColor, appearance.BackColor, false);
        }
        /// <summary>
        /// Draws the prefix inverted: the box is filled with the appearance fore brush and the text
        /// drawn with the back brush.
        /// </summary>
        protected override void DrawItemHighlight(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format) {
            string highlightText = GetHighlightText(e);
            Rectangle highlightRect = CalcHighlightBounds(e, textRect, format, highlightText);
            e.Cache.FillRectangle(e.PaintAppearance.GetForeBrush(e.Cache), highlightRect);
            e.PaintAppearance.DrawString(e.Cache, highlightText, highlightRect,
                e.PaintAppearance.GetFont(), e.PaintAppearance.GetBackBrush(e.Cache), format);
        }
        /// <summary>
        /// Insets both sides by the indent; at 100% scale with no padding, X grows by 2 and Width
        /// shrinks by 4.
        /// </summary>
        protected override Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e) {
            return Rectangle.Inflate(e.TextRect, -GetHorzTextIndent(e),0);
        }
        /// <summary>
        /// With padding set, the summed Horizontal value (left + right) becomes the indent for each
        /// side; otherwise the scaled default of 2 is used.
        /// </summary>
        protected int GetHorzTextIndent(ListBoxItemObjectInfoArgs e) {
            if (e.Padding != Padding.Empty) return e.ViewInfo.ScaleInteger(e.Padding.Horizontal);
            return e.ViewInfo.ScaleInteger(fHorzTextIndent);
        }
        /// <summary>
        /// Unset padding falls back to a scaled 2 pixels rather than the base's zero sum.
        /// </summary>
        public override int GetVertPadding(ListBoxItemObjectInfoArgs e) {
            if(e.Padding != Padding.Empty) return e.ViewInfo.ScaleInteger(e.Padding.Vertical);
            return e.ViewInfo.ScaleInteger(2);
        }
        /// <summary>
        /// Substitutes DefaultItemPadding only when the item Padding is empty, then scales the
        /// result.
        /// </summary>
        protected internal override Padding GetItemPadding(ListBoxItemObjectInfoArgs e) {
            return e.ViewInfo.ScalePaddingInternal((e.Padding == Padding.Empty) ? DefaultItemPadding : e.Padding);
        }
    }
    /// <summary>
    /// Skin painter built on the skin's highlighted-item element; its margins, images and color
    /// properties drive layout and painting.
    /// </summary>
    public class ListBoxSkinItemPainter : BaseListBoxItemPainter {
        /// <summary>
        /// The element can be null when the skin lacks it, and every caller here checks for that.
        /// </summary>
        protected virtual SkinElement GetSkinElement(BaseListBoxViewInfo viewInfo) {
            return GetSkin(viewInfo)[GetSkinElementName()];
        }
        protected virtual Skin GetSkin(BaseListBoxViewInfo viewInfo) {
            return CommonSkins.GetSkin(viewInfo.LookAndFeel);
        }
        protected virtual string GetSkinElementName() {
            return CommonSkins.SkinHighlightedItem;
        }
        protected virtual SkinProductId GetSkinProductId(BaseListBoxViewInfo viewInfo) {
            return GetSkin(viewInfo).GetProductId();
        }
        /// <summary>
        /// With a skin background, selected items keep the view's LinkColor instead of the system
        /// HighlightText color the base would use.
        /// </summary>
        protected override Color GetLinkColor(ListBoxItemObjectInfoArgs e) {
            if(!e.AllowDrawSkinBackground) return base.GetLinkColor(e);
            return e.ViewInfo.LinkColor;
        }
        /// <summary>
        /// True only when skin backgrounds are allowed, the item is selected, and the skin element
        /// defines a "Selected" SVG palette.
        /// </summary>
        protected override bool GetUseHighlightTextColorForDXSkinColors(ListBoxItemObjectInfoArgs e) {
            if(!e.AllowDrawSkinBackground) return false;
            if((e.ItemState & DrawItemState.Selected) != DrawItemState.Selected) return false;
            return DevExpress.Utils.Svg.SvgPaletteHelper.HasSvgPalette(e.ViewInfo.LookAndFeel, "Selected", GetSkinProductId(e.ViewInfo), GetSkinElementName());
        }
        /// <summary>
        /// Same HTML-element rule as the plain painter, but the bar comes from DrawItemBarCore.
        /// </summary>
        protected internal override void DrawItemBar(ListBoxItemObjectInfoArgs e) {
            bool isHtmlElement = e.TileItemInfo?.HtmlElement != null;
            if(!isHtmlElement) DrawItemBarCore(e);
            DrawFocusRect(e);
        }
        /// <summary>
        /// On the skin path, a missing element or an image index of -1 leaves the background
        /// unpainted. Without skin backgrounds the appearance fill is used.
        /// </summary>
        protected virtual void DrawItemBarCore(ListBoxItemObjectInfoArgs e) {
            if(e.AllowDrawSkinBackground) {
                SkinElement element = GetSkinElement(e.ViewInfo);
                if(element == null) return;
                int imageIndex = GetSkinElementImageIndex(e, element);
                if(imageIndex == -1) return;
                SkinElementInfo info = new SkinElementInfo(element, e.Bounds);
                info.ImageIndex = imageIndex;
                ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
            } else {
                e.PaintAppearance.FillRectangle(e.Cache, e.Bounds);
            }
        }
        /// <summary>
        /// HotLight always maps to image 0. Selected items use 2 when grayed and the element has
        /// more than 2 images, 4 when focused and it has more than 4, and otherwise 1. Unselected
        /// items use 3 when focused and it has more than 3, and otherwise -1, meaning no
        /// background. A selected, focused item on a 3-image element gets 1. Focus counts only when
        /// the view also says the focused state should be drawn.
        /// </summary>
        protected virtual int GetSkinElementImageIndex(ListBoxItemObjectInfoArgs e, SkinElement element) {
            DrawItemState state = e.ItemState;
            bool isFocusedItem = e.ViewInfo.IsFocusedItem(e) && e.ViewInfo.ShouldDrawItemFocusedState();
            int imageCount = element.HasImage ? element.Image.ImageCount : 0;
            if((state & DrawItemState.HotLight) != 0) return 0;
            if((state & DrawItemState.Selected) != 0) {
                if((state & DrawItemState.Grayed) != 0 && imageCount > 2) return 2;
                if(isFocusedItem && imageCount > 4) return 4;
                return 1;
            } else {
                if(isFocusedItem && imageCount > 3) return 3;
                return -1;
            }
        }
        protected override void DrawItemMatches(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format, DisplayTextHighlightRangeArgs rangesInfo) {
            AppearanceDefault appearance = GetMatchedHtmlTextAppearance(e);
            e.Cache.Paint.DrawMultiColorString(e.Cache, textRect, e.ItemText, rangesInfo, e.PaintAppearance, format, appearance.ForeColor, appearance.BackColor, false);
        }
        /// <summary>
        /// Unlike the base, resolves search highlight colors through the view's look and feel.
        /// </summary>
        protected override AppearanceDefault GetMatchedHtmlTextAppearance(ListBoxItemObjectInfoArgs e) {
            return DevExpress.LookAndFeel.LookAndFeelHelper.GetHighlightSearchAppearance(e.ViewInfo.LookAndFeel, false);
        }
        /// <summary>
        /// The box uses the look-and-feel WindowText color and the text uses Window, rather than
        /// the item appearance.
        /// </summary>
        protected override void DrawItemHighlight(ListBoxItemObjectInfoArgs e, Rectangle textRect, StringFormat format) {
            string highlightText = GetHighlightText(e);
            Rectangle highlightRect = CalcHighlightBounds(e, textRect, format, highlightText);
            e.Cache.FillRectangle(DevExpress.LookAndFeel.LookAndFeelHelper.GetSystemColor(e.ViewInfo.LookAndFeel, SystemColors.WindowText), highlightRect);
            Brush brush = e.Cache.GetSolidBrush(
                LookAndFeelHelper.GetSystemColor(e.ViewInfo.LookAndFeel, SystemColors.Window));
            e.PaintAppearance.DrawString(e.Cache, highlightText, highlightRect,
                e.PaintAppearance.GetFont(), brush, format);
        }
        /// <summary>
        /// Shifts X by the element's left content margin and narrows the width by left plus right,
        /// leaving Y and Height as given.
        /// </summary>
        protected override Rectangle CalcItemTextRectangle(ListBoxItemObjectInfoArgs e) {
            SkinPaddingEdges edges = GetSkinItemPadding(e.ViewInfo, false);
            Rectangle rect = e.TextRect;
            return new Rectangle(rect.X + edges.Left, rect.Y, rect.Width - edges.Width, rect.Height);
        }
        /// <summary>
        /// With onlyForAdvancedMode set, margins apply only when the skin property
        /// OptApplyEditorAdvancedMode is true (default false); the image list painter calls it this
        /// way. Otherwise the element's content margins are returned, or empty when there is no
        /// element.
        /// </summary>
        protected internal override SkinPaddingEdges GetSkinItemPadding(BaseListBoxViewInfo viewInfo, bool onlyForAdvancedMode) {
            if (onlyForAdvancedMode) {
                bool isAdvancedMode = CommonSkins.GetSkin(viewInfo.LookAndFeel).Properties.GetBoolean(CommonSkins.OptApplyEditorAdvancedMode, false);
                if (!isAdvancedMode) return SkinPaddingEdges.Empty;
            }
            SkinElement elem = GetSkinElement(viewInfo);
            if(elem != null) return elem.ContentMargins;
            return SkinPaddingEdges.Empty;
        }
        /// <summary>
        /// The palette is looked up by the state's name, such as "Selected", for this skin element.
        /// </summary>
        public override DevExpress.Utils.Design.ISvgPaletteProvider GetSvgPalette(BaseListBoxViewInfo viewInfo, DevExpress.Utils.Drawing.ObjectState state) {
            return DevExpress.Utils.Svg.SvgPaletteHelper.GetElementSvgPalette(viewInfo.LookAndFeel, state.ToString(), GetSkinProductId(viewInfo), GetSkinElementName());
        }
        /// <summary>
        /// An explicit Padding takes priority. Otherwise the element's left plus right content
        /// margin is read while the forced DPI change object is alive, using the view's horizontal
        /// scale factor or, failing that, the cache's.
        /// </summary>
        public override int GetHorzPadding(ListBoxItemObjectInfoArgs e) {
            if(e.Padding != Padding.Empty) return base.GetHorzPadding(e);
            SkinElement element = GetSkinElement(e.ViewInfo);
            if(element != null)
                using(var safeElement = SafeForcedSkinElementDpiChange.Create(element, e.ViewInfo.GetScaleDpi()?.ScaleFactorHorz ?? e.Cache?.ScaleFactor)) {
                    return element.ContentMargins.Width;
                }
            return base.GetHorzPadding(e);
        }
        /// <summary>
        /// Same rule as GetHorzPadding, with a scaled 2 pixels added to the top plus bottom margin.
        /// </summary>
        public override int GetVertPadding(ListBoxItemObjectInfoArgs e) {
            if(e.Padding != Padding.Empty) return base.GetVertPadding(e);
            SkinElement element = GetSkinElement(e.ViewInfo);
            if(element != null) 
                using(var safeElement = SafeForcedSkinElementDpiChange.Create(element, e.ViewInfo.GetScaleDpi()?.ScaleFactorHorz ?? e.Cache?.ScaleFactor)){
                    return element.ContentMargins.Height + e.ViewInfo.ScaleInteger(2);
                }
            return base.GetVertPadding(e);
        }
        /// <summary>
        /// Top and bottom get one extra scaled pixel beyond the skin margins. For example, margins
        /// 4,3,4,3 at 100% yield Padding(4,4,4,4). An explicit Padding, or a missing element, falls
        /// back to the scaled base padding.
        /// </summary>
        protected internal override Padding GetItemPadding(ListBoxItemObjectInfoArgs e) {
            if(e.Padding == Padding.Empty) {
                SkinElement elem = GetSkinElement(e.ViewInfo);
                if(elem != null) {
                    SkinPaddingEdges edges = elem.ContentMargins;
                    return new Padding(edges.Left, edges.Top + e.ViewInfo.ScaleInteger(1), edges.Right, edges.Bottom + e.ViewInfo.ScaleInteger(1));
                }
            }
            return base.GetItemPadding(e);
        }
        public override Color GetItemBackColor(ListBoxItemObjectInfoArgs e, ObjectState state, Color defaultColor) {
            return base.GetItemForeColor(e, state, defaultColor);
        }
        /// <summary>
        /// A state that is exactly Disabled returns defaultColor. Selected states take
        /// SelectedTextColor, replaced when also disabled by SelectionDisabledColor or the
        /// element's disabled fore color. A state that is exactly Hot takes HotTextColor. Any color
        /// still empty falls back to the element's fore color for the state, then to its base fore
        /// color.
        /// </summary>
        public override Color GetItemForeColor(ListBoxItemObjectInfoArgs e, ObjectState state, Color defaultColor) {
            if(state == ObjectState.Disabled) return base.GetItemForeColor(e, state, defaultColor);
            SkinElement elem = GetSkinElement(e.ViewInfo);
            if(elem != null) {
                Color color = Color.Empty;
                if((state & ObjectState.Selected) == ObjectState.Selected) {
                    color = GetElementColor(elem, "SelectedTextColor");
                    if((state & ObjectState.Disabled) == ObjectState.Disabled) {
                        Color disColor = GetElementColor(elem, "SelectionDisabledColor");
                        color = (!disColor.IsEmpty) ? disColor : elem.GetForeColor(ObjectState.Disabled);
                    }
                }
                if(state == ObjectState.Hot) {
                    color = GetElementColor(elem, "HotTextColor");
                }
                if(!color.IsEmpty) return color;
                color = elem.GetForeColor(state);
                if(!color.IsEmpty) return color;
                return elem.Color.GetForeColor();
            }
            return base.GetItemForeColor(e, state, defaultColor);
        }
        /// <summary>
        /// A missing property yields Color.Empty, which the callers treat as "not set" and move to
        /// the next fallback.
        /// </summary>
        internal static Color GetElementColor(SkinElement element, string propName) {
            object color = element.Properties.GetColor(propName);
            if(color != null) return (Color)color;
            return Color.Empty;
        }
    }
}
