/*
 * Lays out and paints the skinned smart grid filter button, which can show a caption beside its
 * icon. CalcObjectBounds first runs CalcObjectMinBounds to store the skin element's size in
 * MinimumSize, then places the icon and optional text inside Bounds, applies skin offsets and
 * rewrites IconBounds, TextBounds and Bounds. DrawObject reads those rectangles, so layout has to
 * run before drawing. The in-header search element is used for in-column args when the skin has
 * it, the smart filter element otherwise. Caption font and color come from the text appearance,
 * scaled and overridden by skin properties.
 */
namespace DevExpress.XtraEditors.Drawing {
    using System;
    using System.Drawing;
    using DevExpress.Skins;
    using DevExpress.Utils.Drawing;

    public class GridSmartSkinFilterButtonPainter : ObjectPainter {
        private ISkinProvider provider;
        protected DevExpress.Skins.Skin GridSkin {
            // Looked up from the skin manager on each access, so provider skin changes are picked
            // up.
            get { return DevExpress.Skins.SkinManager.Default.GetSkin(DevExpress.Skins.SkinProductId.Grid, provider); }
        }
        public GridSmartSkinFilterButtonPainter(ISkinProvider provider) { 
            this.provider = provider;
        }
        /// <summary>
        /// With text, width adds text width and both indents and height takes the larger value: a
        /// 16x16 element, 40x13 text and indents 2 and 2 give 60x16.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            Rectangle bounds = ObjectPainter.CalcObjectMinBounds(e.Cache, SkinElementPainter.Default, new SkinElementInfo(GetSkin(e)));
            GridBaseFilterButtonInfoArgs ee = e as GridBaseFilterButtonInfoArgs;
            ee.MinimumSize = bounds.Size;
            if(string.IsNullOrEmpty(ee.Text)) return bounds;
            Size textSize = CalcTextSize(ee);
            Size indent = GetTextIndent(ee);
            bounds.Height = Math.Max(bounds.Height, textSize.Height);
            bounds.Width += textSize.Width + indent.Height + indent.Width;
            return bounds;
        }
        private Size GetTextIndent(GridBaseFilterButtonInfoArgs ee) {
            SkinElement element = GetSkin(ee);
            // Width holds the icon-to-text gap and Height the outer text margin, both defaulting
            // to 2.
            return new Size(element.Properties.GetInteger(GridSkins.OptGridHeaderFilterTextGlyphIndent, 2), element.Properties.GetInteger(GridSkins.OptGridHeaderFilterTextIndent, 2));            
        }
        protected SkinElement GetSkin(ObjectInfoArgs e) {
            if(e is GridInColumnFilterButtonInfoArgs) {
                SkinElement element = GridSkin[GridSkins.SkinInHeaderSearchButton];
                if(element != null) return element;
            }
            return GridSkin[GridSkins.SkinSmartFilterButton];
        }
        protected virtual int GetOffsetX(SkinElement element, int defaultValue) {
            return element.Properties.GetInteger(GridSkins.OptFilterButtonSpecialOffsetX, defaultValue);
        }
        protected virtual int GetOffsetY(SkinElement element, int defaultValue) {
            return element.Properties.GetInteger(GridSkins.OptFilterButtonSpecialOffsetY, defaultValue);
        }
        protected Font GetFont(GridBaseFilterButtonInfoArgs e) {
            float percent = 0.8f;
            SkinElement element = GetSkin(e);
            if(element != null) {
                // A missing or tiny percentage (below 0.1) falls back to 0.8, so a 10pt appearance
                // font becomes 8pt.
                percent = element.Properties.GetFloat(GridSkins.OptGridHeaderFilterTextSizePercent);
                if(percent < 0.1f) percent = 0.8f;
            }
            Font f = e.TextAppearance.GetFont();
            return DevExpress.Utils.Drawing.ResourceCache.DefaultCache.GetFont(f, f.Size * percent, f.Style);
        }
        protected Size CalcTextSize(GridBaseFilterButtonInfoArgs e) {
            Font font = GetFont(e);
            Size info = e.Cache.CalcTextSize(e.Text, font, e.TextAppearance.GetStringFormat(), 0).ToSize();
            // One extra pixel of width is added to the measured text.
            info.Width ++;
            return info;
        }
        bool ForceCenterIcon(GridBaseFilterButtonInfoArgs e) {
            return e is GridInColumnFilterButtonInfoArgs;
        }
        public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
            GridBaseFilterButtonInfoArgs ee = e as GridBaseFilterButtonInfoArgs;
            int dx = 0, dy = 0;
            bool forceCenterIcon = ForceCenterIcon(ee);
            CalcObjectMinBounds(e);
            Size s = ee.MinimumSize;
            // The icon starts at the right edge of Bounds, aligned to its top.
            Rectangle iconBounds = new Rectangle(ee.Bounds.Right - s.Width, ee.Bounds.Y, s.Width, s.Height);
            if(forceCenterIcon)
                iconBounds.Y += (e.Bounds.Height - s.Height) / 2;
            int delta = 1;
            // Right-to-left moves the icon to the left edge and flips the sign of the horizontal
            // skin offset.
            if(ee.RightToLeft) {
                delta = -1;
                iconBounds.X = ee.Bounds.X;
            }
            // Cleared first so text from an earlier layout never survives when the text is now
            // empty or does not fit.
            ee.TextBounds = Rectangle.Empty;
            Size indent = GetTextIndent(ee);
            int gw = indent.Width, txg = indent.Height;
            if(!string.IsNullOrEmpty(ee.Text)) {
                Size s1 = CalcTextSize(ee);
                // Text is clipped to the width left after the icon and both indents; when nothing
                // is left, the text is dropped and the icon stays where it is.
                s1.Width = Math.Min(s1.Width, e.Bounds.Width - s.Width - (gw + txg));
                Rectangle textBounds = new Rectangle(e.Bounds.X, ee.Bounds.Y + (e.Bounds.Height - s1.Height) / 2 - 1, s1.Width, s1.Height);
                if(textBounds.Width > 0) {
                    if(ee.RightToLeft) {
                        textBounds.X = ee.Bounds.X +txg;
                        iconBounds.X = textBounds.Right + gw;
                    } else {
                        // With Right 100, text 40, icon 16 and both indents 2, the icon spans 42
                        // to 58 and the text 60 to 100, so the text ends at the right edge.
                        iconBounds.X = ee.Bounds.Right - textBounds.Width - s.Width - (gw + txg);
                        textBounds.X = iconBounds.Right + gw;
                    }
                    ee.TextBounds = textBounds;
                }
            }
            var skin = GetSkin(e);
            // Offsets are read with the skin element scaled to the cache scale factor for this
            // block only.
            using (SafeForcedSkinElementDpiChange.Create(skin, e.Cache?.ScaleFactor, false))
            {
                dx = (skin.Properties.GetInteger(GridSkins.OptFilterButtonOffsetX));
                dy = (skin.Properties.GetInteger(GridSkins.OptFilterButtonOffsetY));
                // Special header positions may replace the offsets through the virtual getters.
                if(ee.ParentObject is HeaderObjectInfoArgs headerInfo && headerInfo.HeaderPosition == HeaderPositionKind.Special) {
                    dx = GetOffsetX(skin, dx);
                    dy = GetOffsetY(skin, dy);
                }
                // A vertically centered icon ignores the skin's vertical offset.
                if(forceCenterIcon) dy = 0;
                iconBounds.Offset(dx * delta, dy);
                ee.IconBounds = iconBounds;
            }
            // Without text the whole button shrinks to the icon rectangle.
            if(ee.TextBounds.IsEmpty) ee.Bounds = ee.IconBounds;
            else UpdateBounds(ee, dx, dy, delta);
            return ee.Bounds;
        }
        /// <summary>
        /// Shifts text by the same offsets, then widens Bounds to span from the icon to the far
        /// edge, and sets the vertical range to the union of icon and text.
        /// </summary>
        private void UpdateBounds(GridBaseFilterButtonInfoArgs ee, int offsetX, int offsetY, int delta) {
            Rectangle rTextBounds = ee.TextBounds;
            rTextBounds.Offset(offsetX * delta, offsetY);
            ee.TextBounds = rTextBounds;
            Rectangle res = ee.Bounds;
            res.Offset(offsetX * delta, 0);
            if(ee.RightToLeft) {
                res.X = ee.Bounds.X;
                res.Width = ee.IconBounds.Right - res.X;
            }
            else {
                res.Width = res.Right - ee.IconBounds.X;
                res.X = ee.IconBounds.X;
            }
            res.Y = Math.Min(ee.IconBounds.Y, ee.TextBounds.Y);
            res.Height = Math.Max(ee.IconBounds.Bottom, ee.TextBounds.Bottom) - res.Y;
            ee.Bounds = res;
        }
        /// <summary>
        /// Starts from the appearance fore color, then takes the skin element color when set, and
        /// in Hot state the skin's hot text color if defined.
        /// </summary>
        private Color GetTextColor(GridBaseFilterButtonInfoArgs e) {
            Color res = e.Appearance.GetForeColor(e.Cache);
            SkinElement element = GetSkin(e);
            if(element != null) {
                Color color = element.Color.GetForeColor();
                if(color != Color.Empty) res = color;
                if((e.State & ObjectState.Hot) == ObjectState.Hot)
                    res = element.Properties.GetColor(GridSkins.OptGridHeaderFilterTextHotForeColor, res);
            }
            return res;
        }
        public override void DrawObject(ObjectInfoArgs e) {
            GridBaseFilterButtonInfoArgs ee = e as GridBaseFilterButtonInfoArgs;
            // Nothing is drawn while header and button are both Normal and no filter is applied,
            // so the button appears only on hover, press or when filtering.
            if(ee.ParentObject.State == ObjectState.Normal && 
                !ee.Filtered && e.State == ObjectState.Normal) return;
            Rectangle bounds = ee.StretchVertical ? ee.Bounds: ee.IconBounds ;
            SkinElementInfo ei = new SkinElementInfo(GetSkin(e), bounds);
            ei.RightToLeft = ee.RightToLeft;
            ei.State = e.State;
            ei.ImageIndex = -1;
            // In Normal state a filtered button uses frame 3 when the header is not Normal and 4
            // otherwise, and an unfiltered one uses frame 0; other states keep -1.
            if(ei.State == ObjectState.Normal) {
                if(ee.Filtered) ei.ImageIndex = ee.ParentObject.State != ObjectState.Normal ? 3 : 4;
                else ei.ImageIndex = 0;
            }
            if(!ee.TextBounds.IsEmpty) {
                // When the element has a glyph, the background is drawn once over the full Bounds
                // without the glyph, then only the glyph is drawn over IconBounds.
                if(ei.Element.Glyph != null) {
                    ei.Bounds = ee.Bounds;
                    ei.AllowDrawGlyph = false;
                    ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, ei);
                    ei.AllowDrawImage = false;
                    ei.AllowDrawGlyph = true;
                }
                ei.Bounds = ee.IconBounds;
                ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, ei);
                ee.Cache.DrawString(ee.Text, GetFont(ee), GetTextColor(ee), ee.TextBounds,
                    ee.TextAppearance.GetStringFormatInfo());
                return;
            }
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, ei);
        }
    }
}
