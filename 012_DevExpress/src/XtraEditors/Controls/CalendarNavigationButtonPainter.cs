/*
 * Paints calendar navigation buttons and measures their size. The base painter draws a skin
 * element when the view info supplies one, rotating it if requested. Otherwise it draws a
 * style-dependent button background for non-Normal states, then a filled triangle arrow or text.
 * The Fluent painter overrides drawing entirely: Left and Right kinds become up and down chevrons,
 * drawn from skin elements or as two lines, and every other kind is drawn as text.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Skins;

namespace DevExpress.XtraEditors.Controls {
    public class FluentNavigationButtonPainter  : CalendarNavigationButtonPainter {
        public override void DrawObject(ObjectInfoArgs e) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            // The Left kind is painted as an upward chevron and Right as a downward one. None of
            // the base painter's skin, background or triangle steps run in this override.
            if(info.ViewInfo.Kind == CalendarNavigationButtonPredefines.Left ) {
                DrawUpNavigationButton(e);
                return;
            }
            if(info.ViewInfo.Kind == CalendarNavigationButtonPredefines.Right) {
                DrawDownNavigationButton(e);
                return;
            }
            DrawText(info);
        }
        protected virtual void DrawSkinnedDownNavigationButton(CalendarNavigationButtonInfoArgs e) {
            // Falls back to the flat line drawing when the active skin has no down-arrow element.
            SkinElement element = EditorsSkins.GetSkin(e.ViewInfo.CalendarInfo.LookAndFeel)[EditorsSkins.SkinFluentCalendarDownArrow];
            if (element == null) {
                DrawFlatDownNavigationButton(e);
                return;
            }
            // The skin element fills the whole button bounds and is drawn in the button's current
            // state.
            SkinElementInfo info = new SkinElementInfo(element, e.Bounds) { ImageIndex = -1, State = e.State };
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
       }
        /// <summary>
        /// Worked example with bounds (0,0,16,16): markHeight is 8, bottomPointY is 16-4=12,
        /// topPointY is 4 and centerPointX is 8. The two lines run (0,4)→(8,12)→(16,4).
        /// </summary>
        protected virtual void DrawFlatDownNavigationButton(CalendarNavigationButtonInfoArgs e) {
            Rectangle bounds = e.ViewInfo.Bounds;
            int lineWidth = e.ViewInfo.CalendarInfo.ScaleInteger(1);
            // Because the chevron's height is half its width, each arm rises and runs the same
            // distance, giving a 45-degree slope.
            int markHeight = bounds.Width / 2;
            int bottomPointY = (bounds.Bottom - bounds.Height / 4);
            int topPointY = bottomPointY - markHeight;
            int centerPointX = (bounds.X + bounds.Width / 2);
            e.Cache.DrawLine(new Point(bounds.X, topPointY), new Point(centerPointX, bottomPointY), e.ViewInfo.PaintAppearance.ForeColor, lineWidth);
            e.Cache.DrawLine(new Point(centerPointX, bottomPointY), new Point(bounds.Right, topPointY), e.ViewInfo.PaintAppearance.ForeColor, lineWidth);
        }
        protected virtual void DrawSkinnedUpNavigationButton(CalendarNavigationButtonInfoArgs e) {
            SkinElement element = EditorsSkins.GetSkin(e.ViewInfo.CalendarInfo.LookAndFeel)[EditorsSkins.SkinFluentCalendarUpArrow];
            if (element == null) {
                DrawFlatUpNavigationButton(e);
                return;
            }
            SkinElementInfo info = new SkinElementInfo(element, e.Bounds) { ImageIndex = -1, State = e.State };
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
        }
        /// <summary>
        /// Mirror of the down chevron, measured from the top. With bounds (0,0,16,16), topPointY is
        /// 4 and bottomPointY is 12, so the lines run (0,12)→(8,4)→(16,12).
        /// </summary>
        protected virtual void DrawFlatUpNavigationButton(CalendarNavigationButtonInfoArgs e) {
            Rectangle bounds = e.ViewInfo.Bounds;
            int lineWidth = e.ViewInfo.CalendarInfo.ScaleInteger(1);
            int markHeight =  bounds.Width / 2;
            int topPointY = (bounds.Y + bounds.Height / 4);
            int bottomPointY = topPointY + markHeight;
            int centerPointX = (bounds.X + bounds.Width / 2);
            e.Cache.DrawLine(new Point(bounds.X, bottomPointY), new Point(centerPointX, topPointY), e.ViewInfo.PaintAppearance.ForeColor, lineWidth);
            e.Cache.DrawLine(new Point(centerPointX, topPointY), new Point(bounds.Right, bottomPointY), e.ViewInfo.PaintAppearance.ForeColor,lineWidth);
        }
        protected virtual void DrawDownNavigationButton(ObjectInfoArgs e) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            // Skinned paint styles try the skin element first. Other styles draw the flat chevron
            // directly.
            if(info.ViewInfo.CalendarInfo.PaintStyle.IsSkinned) {
                DrawSkinnedDownNavigationButton(info);
                return;
            }
            DrawFlatDownNavigationButton(info); 
        }
        protected virtual void DrawUpNavigationButton(ObjectInfoArgs e) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            if(info.ViewInfo.CalendarInfo.PaintStyle.IsSkinned) {
                DrawSkinnedUpNavigationButton(info);
                return;
            }
            DrawFlatUpNavigationButton(info);
        }    
    }
    public class CalendarNavigationButtonPainter : ObjectPainter {
        /// <summary>
        /// Background painter for the active look-and-feel style. UpdateButtonPainter clears it at
        /// the start of every draw and measure call, so GetButtonPainter always builds a fresh one
        /// for the current style.
        /// </summary>
        ObjectPainter buttonPainter;
        public override void DrawObject(ObjectInfoArgs e) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            // Args that are not calendar navigation args fall through to the generic ObjectPainter
            // drawing.
            if(info == null) {
                base.DrawObject(e);
                return;
            }
            UpdateButtonPainter(info);
            SkinElementInfo sinfo = info.GetSkinElementInfo();
            // A skin element replaces the whole flat path; no background, arrow or text is drawn
            // on top of it.
            if(sinfo != null) {
                DrawSkinElement(info, sinfo);
                return;
            }
            // The background is drawn only when the view info allows it and the state is not
            // Normal, so a resting button shows just its content.
            if(info.ViewInfo.AllowDrawBackground && info.State != ObjectState.Normal) 
                DrawBackground(info);
            DrawContent(info);
        }
        protected virtual void DrawSkinElement(CalendarNavigationButtonInfoArgs info, SkinElementInfo sinfo) {
            // The rotate helper is created only when a rotation or flip is set; otherwise the
            // element is drawn directly.
            if(info.ViewInfo.SkinElementRotateFlip == RotateFlipType.RotateNoneFlipNone) {
                ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, sinfo);
                return;
            }
            new RotateObjectPaintHelper().DrawRotated(info.Cache, sinfo, SkinElementPainter.Default, info.ViewInfo.SkinElementRotateFlip);
        }
        /// <summary>
        /// The minimum size is the content size plus padding, placed at the origin. When a
        /// background is drawn, the style's button painter then grows it by that painter's border.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            if(info == null)
                return base.CalcObjectMinBounds(e);
            UpdateButtonPainter(info);
            Rectangle client = new Rectangle(Point.Empty, info.ViewInfo.CalcContentSize());
            client.Width += info.ViewInfo.ContentPadding.Width;
            client.Height += info.ViewInfo.ContentPadding.Height;
            if(!info.ViewInfo.AllowDrawBackground) return client;
            return GetButtonPainter(info).CalcBoundsByClientRectangle(info, client);
        }
        /// <summary>
        /// The client rectangle passed in is ignored. The rectangle is rebuilt from content size
        /// and padding, so the result matches CalcObjectMinBounds and has an empty location.
        /// </summary>
        public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) {
            CalendarNavigationButtonInfoArgs info = e as CalendarNavigationButtonInfoArgs;
            UpdateButtonPainter(info);
            Rectangle rect = new Rectangle(Point.Empty, info.ViewInfo.CalcContentSize());
            rect.Width += info.ViewInfo.ContentPadding.Width;
            rect.Height += info.ViewInfo.ContentPadding.Height;
            if(!info.ViewInfo.AllowDrawBackground) return rect;
            return GetButtonPainter(info).CalcBoundsByClientRectangle(info, rect);
        }
        void UpdateButtonPainter(CalendarNavigationButtonInfoArgs info) {
            buttonPainter = null;
        }
        protected virtual void DrawContent(CalendarNavigationButtonInfoArgs info) {
            if(info.ViewInfo.Kind == CalendarNavigationButtonPredefines.Text) {
                DrawText(info);
                return;
            }
            // Every kind other than Text is drawn as an arrow, and it points left only for the
            // Left kind.
            DrawArrow(info, info.ViewInfo.Kind == CalendarNavigationButtonPredefines.Left);
        }
        /// <summary>
        /// Fills a triangle inside ContentBounds, with all points shifted up by one pixel (and left
        /// by one pixel for a left arrow). For content (0,0,10,9), the left arrow uses (9,-1),
        /// (9,8) and (-1,3.5); the right arrow uses (0,-1), (0,8) and (10,3.5).
        /// </summary>
        protected virtual void DrawArrow(CalendarNavigationButtonInfoArgs info, bool isLeft) {
            PointF[] points = new PointF[3];
            if(isLeft) {
                points[0] = new PointF(info.ViewInfo.ContentBounds.Right - 1, info.ViewInfo.ContentBounds.Top - 1);
                points[1] = new PointF(info.ViewInfo.ContentBounds.Right - 1, info.ViewInfo.ContentBounds.Bottom - 1);
                points[2] = new PointF(info.ViewInfo.ContentBounds.Left - 1, (info.ViewInfo.ContentBounds.Top + info.ViewInfo.ContentBounds.Bottom) / 2f - 1);
            } else {
                points[0] = new PointF(info.ViewInfo.ContentBounds.Left, info.ViewInfo.ContentBounds.Top - 1);
                points[1] = new PointF(info.ViewInfo.ContentBounds.Left, info.ViewInfo.ContentBounds.Bottom - 1);
                points[2] = new PointF(info.ViewInfo.ContentBounds.Right, (info.ViewInfo.ContentBounds.Top + info.ViewInfo.ContentBounds.Bottom) / 2f - 1);
            }
            // Smoothing is raised for the fill and restored in finally, so later drawing on the
            // shared cache keeps its mode even if the fill throws.
            SmoothingMode saveMode = info.Cache.SmoothingMode;
            try {
                info.Cache.SmoothingMode = SmoothingMode.HighQuality;
                info.Cache.FillPolygon(points, info.ViewInfo.PaintAppearance.ForeColor);
            } finally {
                info.Cache.SmoothingMode = saveMode;
            }
        }
        protected virtual void DrawText(CalendarNavigationButtonInfoArgs info) {
            AppearanceObject appearance = info.ViewInfo.PaintAppearance;
            CalendarViewInfoBase view = info.ViewInfo.CalendarInfo;
            // Opacity comes from the calendar's content animation; without a calendar the text is
            // fully opaque.
            float opacity = view == null ? 1f : view.GetAnimatedContentOpacity();
            // At full opacity the text is laid out in ContentBounds. During a fade it is drawn
            // with the blended color and laid out in the full Bounds instead.
            if(opacity == 1)
                info.Cache.DrawString(info.ViewInfo.Text, appearance.Font, appearance.ForeColor, info.ViewInfo.ContentBounds, appearance.GetStringFormatInfo());
            else 
                info.Cache.DrawString(info.ViewInfo.Text, appearance.Font, ColorAnimationHelper.BlendColor(appearance, opacity), info.ViewInfo.Bounds, appearance.GetStringFormatInfo());
        }
        /// <summary>
        /// Returns the cached painter when one is set; otherwise the painter is chosen by active
        /// style. WindowsXP shares the UltraFlat painter, and unlisted styles use Flat.
        /// </summary>
        protected virtual ObjectPainter GetButtonPainter(CalendarNavigationButtonInfoArgs info) {
            if(buttonPainter != null)
                return buttonPainter;
            switch(info.ViewInfo.CalendarInfo.LookAndFeel.ActiveStyle) {
                case ActiveLookAndFeelStyle.Flat: buttonPainter = new FlatButtonObjectPainter(); break;
                case ActiveLookAndFeelStyle.Office2003: buttonPainter = new Office2003ButtonObjectPainter(); break;
                case ActiveLookAndFeelStyle.Skin: buttonPainter = new XtraEditors.Calendar.SkinCalendarNavigationButtonPainter(info.ViewInfo.CalendarInfo.LookAndFeel.ActiveLookAndFeel); break;
                case ActiveLookAndFeelStyle.Style3D: buttonPainter = new Style3DButtonObjectPainter(); break;
                case ActiveLookAndFeelStyle.UltraFlat: buttonPainter = new UltraFlatButtonObjectPainter(); break;
                case ActiveLookAndFeelStyle.WindowsXP: buttonPainter = new UltraFlatButtonObjectPainter(); break;
                default: buttonPainter = new FlatButtonObjectPainter(); break;
            }
            return buttonPainter;
        }
        /// <summary>
        /// Delegates the whole background to the style-specific button painter, using the same info
        /// args.
        /// </summary>
        protected virtual void DrawBackground(CalendarNavigationButtonInfoArgs info) {
            GetButtonPainter(info).DrawObject(info);
        }
    }
}
