/*
 * Paints calendar controls and their cells. The control-level painter draws, in order, the weekday
 * abbreviations, their separator, the day cells, the grid lines, an underline hook and, in month
 * view, the week numbers, skipping anything outside the cache's clip region. Each visible day cell
 * goes to the day-cell painter supplied by the paint style. The base cell painter lets a running
 * cell animation draw first; otherwise it builds custom-draw event args whose default drawing runs
 * the today frame, background, text, context items and disabled line in that order. Skin and
 * Fluent subclasses override the frame and background steps, and a static helper picks header and
 * arrow-button painters from the active look-and-feel style.
 */
namespace DevExpress.XtraEditors.Calendar {
    using DevExpress.Utils;
    using System;
    using System.Drawing;
    using System.Linq;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraTab.Drawing;
    using DevExpress.XtraEditors.Controls;
    using DevExpress.LookAndFeel;
    using DevExpress.Utils.Svg;
    using DevExpress.Utils.Svg.Extensions;
    using DevExpress.Utils.DPIAwareness;
    using DevExpress.Skins;
    using DevExpress.Utils.Drawing.Animation;
    using DevExpress.Utils.Design.AnimatedImages;
    using DevExpress.Utils.Drawing.Themes;
    using DevExpress.XtraEditors.Design;
    using DevExpress.XtraEditors.Styles;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// Skin painter for Fluent calendar cells; several members cast the cell view info to
    /// FluentCalendarCellViewInfo, so it must only be handed Fluent cells.
    /// </summary>
    public class SkinFluentCalendarCellPainter : SkinCalendarCellPainter {
        protected override void DrawTodayFrame(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            // Unlike the skin base, which falls back to a skin color or the button element,
            // nothing is drawn here unless the calendar supplies a non-empty TodayFrameColor.
            if (e.ViewInfo.CalendarInfo.TodayFrameColor.IsEmpty)
                return;
            base.DrawTodayFrame(info, e);
        }
        /// <summary>
        /// Same selection rules as the skin base, but the hover and press states are applied after
        /// the selection check, so Pressed (image 2) wins over Hot or a highlighted selection
        /// (image 1).
        /// </summary>
        public override DevExpress.Skins.SkinElementInfo GetButtonElementInfo(CalendarCellObjectInfoArgs info) {
            if (info.ViewInfo.State == ObjectState.Normal && !info.ViewInfo.Selected && !info.ViewInfo.Today) return null;
            SkinElementInfo res = new SkinElementInfo(info.ViewInfo.ViewInfo.CalendarInfo.ButtonElement, info.ViewInfo.Bounds);
            if (info.ViewInfo.Selected && info.ViewInfo.Calendar.HighlightSelection) {
                res.ImageIndex = 1;
            }
            if (info.ViewInfo.State == ObjectState.Hot) res.ImageIndex = 1;
            if (info.ViewInfo.State == ObjectState.Pressed) res.ImageIndex = 2;
            res.Cache = info.Cache;
            return res;
        }
        /// <summary>
        /// Picks the skin element for the cell background. Today (only when HighlightTodayCell is
        /// on) beats special, and either one falls back to the plain cell element if the skin lacks
        /// it. With no element at all, a common highlighted-item element is used for any non-normal
        /// state; a normal cell then gets null and no background.
        /// </summary>
        protected SkinElementInfo GetCellElementInfo(CalendarCellObjectInfoArgs info, out bool isRadialElement) {
            FluentCalendarCellViewInfo vi = (FluentCalendarCellViewInfo)info.ViewInfo;
            ISkinProvider lookAndFeel = vi.CalendarInfo.LookAndFeel.ActiveLookAndFeel;
            SkinElement element = null;
            isRadialElement = false;
            if (vi.Today && vi.CalendarInfo.HighlightTodayCell)
                element = EditorsSkins.GetSkin(lookAndFeel)[EditorsSkins.SkinFluentCalendarCellToday];
            else if (vi.IsSpecial)
                element = EditorsSkins.GetSkin(lookAndFeel)[EditorsSkins.SkinFluentCalendarCellSpecial];
            if (element == null)
                element = EditorsSkins.GetSkin(lookAndFeel)[EditorsSkins.SkinFluentCalendarCell];
            if (element != null) {
                // The forced DPI scope wraps both the property reads and the bounds math, so
                // RadialPadding and MinRadius are read at the cache's scale factor.
                using(SafeForcedSkinElementDpiChange changer = SafeForcedSkinElementDpiChange.Create(element, info.Cache?.ScaleFactor, false)) {
                    int radialPadding = element.Properties.GetInteger("RadialPadding", -1);
                    Rectangle bounds = info.Bounds;
                    // The circular layout is used only when the skin defines a non-negative
                    // RadialPadding and the element carries an SVG image; otherwise the element
                    // fills the whole cell.
                    if (radialPadding >= 0 && (element.Image != null) && element.Image.HasSvgImage) {
                        int minRadius = element.Properties.GetInteger("MinRadius", -1);
                        Rectangle textBounds = vi.TextBounds;
                        Size originalTextSize = vi.CalendarInfo.MaxCellTextSize;
                        int dy1p = originalTextSize.Height / 2;
                        int dx1p = originalTextSize.Width / 2;
                        // The radius is the half-diagonal of the largest cell text plus padding,
                        // rounded. Example: text 20x14 gives dx1p 10 and dy1p 7; sqrt(149) is
                        // about 12.21, and adding 0.5 and padding 4 truncates to 16. A MinRadius
                        // of -1 (missing) never raises it.
                        int maxRadius = Math.Max(minRadius, (int)(Math.Sqrt(dx1p * dx1p + dy1p * dy1p) + 0.5 + radialPadding));
                        int maxMinRadius = Math.Min(info.Bounds.Width, info.Bounds.Height) / 2;
                        // The radius is capped at half the smaller cell side. For a 30x28 cell the
                        // cap is 14, so the example radius of 16 becomes 14 and the circle fits
                        // inside the cell.
                        if (maxMinRadius < maxRadius) maxRadius = maxMinRadius;
                        // The circle is centred on this cell's text bounds rather than on the cell
                        // bounds, and its square bounds are twice the radius on each side.
                        int dx1 = (int)(textBounds.X + textBounds.Width / 2f);
                        int dy1 = (int)(textBounds.Y + textBounds.Height / 2f);
                        bounds = new Rectangle(dx1 - maxRadius, dy1 - maxRadius, maxRadius * 2, maxRadius * 2);
                        isRadialElement = true;
                    }
                    SkinElementInfo info1 = new SkinElementInfo(element, bounds);
                    // The background state's numeric value selects the skin image, so the enum
                    // order must match the image order in the skin element.
                    info1.ImageIndex = (int)vi.GetCellBackgroundState();
                    return info1;
                }
            }
            else if (vi.GetCellBackgroundState() != FluentCalendarCellState.Normal) {
                return new SkinElementInfo(CommonSkins.GetSkin(lookAndFeel)[CommonSkins.SkinHighlightedItem], info.Bounds);
            }
            return null;
        }
        /// <summary>
        /// Lighting is allowed only when the calendar enables it, the cell is not today, and the
        /// background state is Normal or Highlighted; each failed check returns early.
        /// </summary>
        protected bool AllowLightEffect(CalendarCellObjectInfoArgs info) {
            FluentCalendarCellViewInfo vi = (FluentCalendarCellViewInfo)info.ViewInfo;
            bool res = info.ViewInfo.Calendar.IsLightEnabled;
            if (!res) return res;
            FluentCalendarCellState state = vi.GetCellBackgroundState();
            res &= (!vi.Today);
            if (!res) return res;
            res &= (state == FluentCalendarCellState.Normal || state == FluentCalendarCellState.Highlighted);
            return res;
        }
        protected void DrawSkinedCellBackground(CalendarCellObjectInfoArgs info) {
            bool isRadialElement;
            // A null element means there is nothing to paint; the cell image is still drawn
            // afterwards by DrawCellBackground.
            SkinElementInfo element = GetCellElementInfo(info, out isRadialElement);
            if (element == null) return;
            element.AllowSolidColor = false;
            if (AllowLightEffect(info)) {
                element.AllowLighting = true;
                element.LightPoint = info.CalendarInfo.MousePosition;
                element.LightImageIndex = GetLightImageIndex(info);
                element.LightState = GetLightState(info);
                element.AllowSolidColor = false;
            }
            // A radial element is rendered from its SVG to a bitmap of exactly its bounds size and
            // drawn unscaled, bypassing the skin element painter; the bitmap is disposed right
            // after drawing.
            if (isRadialElement) {
				using(Bitmap bitmap = element.Element.RenderSvgToBitmap(element.Bounds.Size, element.ImageIndex))
                    info.Cache.DrawImageUnscaled(bitmap, element.Bounds.Location);
                return;
            }
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, element);
        }
        /// <summary>
        /// A highlighted cell is lit in the hot state and every other lit cell in the normal state;
        /// AllowLightEffect has already limited lit cells to those two states.
        /// </summary>
        protected virtual ObjectState GetLightState(CalendarCellObjectInfoArgs info) {
            FluentCalendarCellState state = ((FluentCalendarCellViewInfo)info.ViewInfo).GetCellBackgroundState();
            return state == FluentCalendarCellState.Highlighted ? ObjectState.Hot : ObjectState.Normal;
        }
        protected virtual int GetLightImageIndex(CalendarCellObjectInfoArgs info) { return 1; }
        /// <summary>
        /// Replaces the appearance-based fill of the base painter: only the skin element is drawn,
        /// then the cell image on top of it.
        /// </summary>
        protected override void DrawCellBackground(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            DrawSkinedCellBackground(info);
            CalendarCellViewInfo vi = info.ViewInfo;
            if (vi.Image != null)
                info.Cache.DrawImage(vi.Image, vi.ImageBounds);
        }
    }
    /// <summary>
    /// Skin painter for ordinary calendar cells, whose today frame comes from skin colors or the
    /// skin button element.
    /// </summary>
    public class SkinCalendarCellPainter : CalendarCellPainter {
        /// <summary>
        /// Returns null for a plain cell (normal state, not selected, not today). A selected cell
        /// with HighlightSelection uses image 1; every other returned element keeps the image index
        /// it was created with.
        /// </summary>
        public override DevExpress.Skins.SkinElementInfo GetButtonElementInfo(CalendarCellObjectInfoArgs info) {
            if (info.ViewInfo.State == ObjectState.Normal && !info.ViewInfo.Selected && !info.ViewInfo.Today) return null;
            SkinElementInfo res = new SkinElementInfo(info.ViewInfo.ViewInfo.CalendarInfo.ButtonElement, info.ViewInfo.Bounds);
            if (info.ViewInfo.Selected && info.ViewInfo.Calendar.HighlightSelection) {
                res.ImageIndex = 1;
            }
            res.Cache = info.Cache;
            return res;
        }
        /// <summary>
        /// The skin's today color takes priority. With direct composition it is drawn as a frame
        /// outline, otherwise it fills the whole cell. Without that color, direct composition
        /// frames the cell in the today appearance's fore color, and the remaining case paints the
        /// skin button at image 1.
        /// </summary>
        protected override void DrawTodayFrame(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            Color skinTodayFrameColor = EditorsSkins.GetSkin(info.ViewInfo.CalendarInfo.LookAndFeel.ActiveLookAndFeel).Colors.GetColor(EditorsSkins.SkinCalendarTodayCellBackColor, Color.Empty);
            if (skinTodayFrameColor != Color.Empty) {
                if (info.Calendar.DirectCompositionEnabled)
                    DrawCellFrame(info, e, skinTodayFrameColor);
                else
                    info.Cache.FillRectangle(skinTodayFrameColor, info.ViewInfo.Bounds);
            }
            else {
                if (info.Calendar.DirectCompositionEnabled)
                    DrawCellFrame(info, e, info.ViewInfo.ViewInfo.CalendarInfo.PaintStyle.TodayCellAppearance.ForeColor);
                else {
                    // DrawObject calls this only for today cells, and GetButtonElementInfo never
                    // returns null for a today cell, so the element can be used without a null
                    // check.
                    SkinElementInfo element = GetButtonElementInfo(info);
                    element.ImageIndex = 1;
                    ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, element);
                }
            }
        }
    }
    /// <summary>
    /// Non-skin Fluent cell painter; its frames are two units thick before DPI scaling.
    /// </summary>
    public class FluentCalendarCellPainter : CalendarCellPainter {
        protected override int BorderThickness { get { return 2; } }
        protected override void DrawCellBackground(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            FluentCalendarCellViewInfo vi = (FluentCalendarCellViewInfo)info.ViewInfo;
            AppearanceObject appearance = vi.Appearance;
            Rectangle bounds = vi.Bounds;
            FluentCalendarCellState state = vi.GetCellBackgroundState();
            // The today frame is drawn before the background. Shrinking the background by twice
            // the border thickness (4 pixels per side) keeps it from covering that frame when a
            // border color is in use.
            if (vi.Today && vi.CalendarInfo.HighlightTodayCell && appearance.Options.UseBorderColor)
                bounds.Inflate(-BorderThickness * 2, -BorderThickness * 2);
            if (appearance.BackColor2.IsEmpty && appearance.Image == null)
                info.Cache.FillRectangle(appearance.BackColor, bounds);
            else
                appearance.DrawBackground(info.Cache, bounds);
            // The border is drawn with DrawCellFrame, so it uses this painter's thicker border and
            // sits one pixel inside the cell.
            if (appearance.Options.UseBorderColor) {
                DrawCellFrame(info, e, appearance.BorderColor);
            }
            if (vi.Image != null)
                info.Cache.DrawImage(vi.Image, vi.ImageBounds);
        }
    }
    /// <summary>
    /// Base day-cell painter; its virtual steps are overridden by the skin and Fluent painters.
    /// </summary>
    public class CalendarCellPainter : DevExpress.Utils.Drawing.ObjectPainter {
        protected virtual void RaiseCustomDrawDayNumberCell(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            info.Calendar.RaiseCustomDrawDayNumberCell(e);
        }
        public virtual SkinElementInfo GetButtonElementInfo(CalendarCellObjectInfoArgs info) { return null; }
        /// <summary>
        /// The event args carry the skin button element, which is null in this base class, so
        /// custom-draw handlers can see the skin element the default drawing would use.
        /// </summary>
        protected virtual CustomDrawDayNumberCellEventArgs CreateCellEventArgs(CalendarCellObjectInfoArgs info) {
            return new CustomDrawDayNumberCellEventArgs(info.Cache, info.ViewInfo, GetButtonElementInfo(info));
        }
        /// <summary>
        /// Draws one day cell; the args' ViewInfo must point at that cell's CalendarCellViewInfo.
        /// </summary>
        public override void DrawObject(ObjectInfoArgs e) {
            CalendarCellObjectInfoArgs info = (CalendarCellObjectInfoArgs)e;
            // A frame drawn by a running cell animation replaces all other drawing, including the
            // custom-draw event.
            if (DrawAnimationFrame(info)) return;
            CustomDrawDayNumberCellEventArgs ee = CreateCellEventArgs(info);
            // The default drawing is stored rather than run, so a custom-draw handler can replace
            // it. Its steps run in a fixed order, with each later step painting over the earlier
            // ones.
            ee.SetDefaultDraw((x) => {
                if (info.ViewInfo.Today && info.ViewInfo.CalendarInfo.HighlightTodayCell) DrawTodayFrame(info, ee);
                DrawCellBackground(info, ee);
                DrawCellForeground(info, ee);
                DrawContextItems(info, ee);
                if (info.ViewInfo.IsDisabled) DrawDisabledLine(info, ee);
            });
            // The event is raised only when someone subscribes; a handler that sets Handled stops
            // the default drawing.
            if (info.Calendar.HasRaiseCustomDrawDayNumberCellSubscribers) {
                RaiseCustomDrawDayNumberCell(info, ee);
                if (ee.Handled) return;
            }
            ee.DefaultDraw();
        }
        /// <summary>
        /// A new collection painter is created on each call and is skipped entirely when the cell
        /// has no context items.
        /// </summary>
        protected virtual void DrawContextItems(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs ee) {
            if (info.ViewInfo.ContextItems.Count == 0) return;
            new ContextItemCollectionPainter().Draw(new ContextItemCollectionInfoArgs(info.ViewInfo.ContextButtonsViewInfo, info.Cache, info.ViewInfo.Bounds));
        }
        /// <summary>
        /// Strikes a disabled cell through its vertical middle in the fore color with a width of
        /// one scaled unit. Example: bounds Y=10 and height 25 draw the line at y=22 from the left
        /// to the right edge.
        /// </summary>
        protected virtual void DrawDisabledLine(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            info.Cache.DrawLine(info.Cache.GetPen(info.ViewInfo.Appearance.ForeColor, info.ViewInfo.CalendarInfo.ScaleInteger(1)),
                new Point(info.ViewInfo.Bounds.X, info.ViewInfo.Bounds.Y + info.ViewInfo.Bounds.Height / 2),
                new Point(info.ViewInfo.Bounds.Right, info.ViewInfo.Bounds.Y + info.ViewInfo.Bounds.Height / 2)
                );
        }
        /// <summary>
        /// The day text is always drawn. The description is drawn only when it is non-empty, using
        /// its own appearance and bounds.
        /// </summary>
        protected virtual void DrawCellForeground(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            AppearanceObject drawAppearance = info.ViewInfo.Appearance;
            info.Cache.DrawString(info.ViewInfo.Text, drawAppearance.Font, drawAppearance.ForeColor, info.ViewInfo.TextBounds, drawAppearance.GetStringFormatInfo());
            if (!String.IsNullOrEmpty(info.ViewInfo.Description)) {
                drawAppearance = info.ViewInfo.DescriptionAppearance;
                info.Cache.DrawString(info.ViewInfo.Description, drawAppearance.Font, drawAppearance.ForeColor, info.ViewInfo.DescriptionBounds, drawAppearance.GetStringFormatInfo());
            }
        }
        protected virtual int BorderThickness { get { return 1; } }
        /// <summary>
        /// Draws a frame as four filled bars inside the bounds shrunk by one pixel; an empty color
        /// draws nothing. Example: bounds 0,0,30,28 with thickness 2 give the inner rectangle
        /// 1,1,28,26, top bar 1,1,28,2, bottom bar at y=25, left bar 1,3,2,22 and right bar at
        /// x=27. The side bars are shortened so the corners are not painted twice.
        /// </summary>
        protected virtual void DrawCellFrame(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e, Color frameColor) {
            if (frameColor.IsEmpty) return;
            // The thickness is scaled through ScaleUtils rather than the calendar's ScaleInteger
            // used elsewhere in this painter.
            int thickness = ScaleUtils.ScaleValue(BorderThickness, false);
            Color clr = frameColor;
            Rectangle rtBase = info.Bounds;
            rtBase.Inflate(-1, -1);
            Rectangle rect = new Rectangle(rtBase.X, rtBase.Y, rtBase.Width, thickness);
            info.Cache.FillRectangle(clr, rect);
            rect.Y = rtBase.Bottom - thickness;
            info.Cache.FillRectangle(clr, rect);
            rect = new Rectangle(rtBase.X, rtBase.Y + thickness, thickness, rtBase.Height - thickness * 2);
            info.Cache.FillRectangle(clr, rect);
            rect.X = rtBase.Right - thickness;
            info.Cache.FillRectangle(clr, rect);
        }
        /// <summary>
        /// A solid fill is used when the appearance has neither a second gradient color nor an
        /// image; otherwise the appearance draws its own background. A one-unit scaled border
        /// follows when a border color is in use, then the cell image.
        /// </summary>
        protected virtual void DrawCellBackground(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            CalendarCellViewInfo vi = info.ViewInfo;
            AppearanceObject appearance = vi.Appearance;
            if (appearance.BackColor2.IsEmpty && appearance.Image == null)
                info.Cache.FillRectangle(appearance.BackColor, vi.Bounds);
            else
                appearance.DrawBackground(info.Cache, vi.Bounds);
            if (appearance.Options.UseBorderColor) {
                info.Cache.DrawRectangle(vi.Bounds, appearance.BorderColor, vi.CalendarInfo.ScaleInteger(1));
            }
            if (vi.Image != null)
                info.Cache.DrawImage(vi.Image, vi.ImageBounds);
        }
        /// <summary>
        /// Returns true only when the animator drew a frame. Animation is ignored while
        /// LockAnimation is nonzero, and a missing or disposed animation is cleared from the cell
        /// so normal drawing runs.
        /// </summary>
        protected virtual bool DrawAnimationFrame(CalendarCellObjectInfoArgs info) {
            if (info.CalendarInfo.CalendarInfo.LockAnimation != 0) return false;
            if (info.ViewInfo.CellAnimation == null || info.ViewInfo.CellAnimation.IsDisposed) {
                info.ViewInfo.CellAnimation = null;
                return false;
            }
            return XtraAnimator.Current.DrawFrame(info.Cache, info.ViewInfo.CellAnimation);
        }
        /// <summary>
        /// Uses the calendar's TodayFrameColor; an empty color means no frame, because
        /// DrawCellFrame returns early.
        /// </summary>
        protected virtual void DrawTodayFrame(CalendarCellObjectInfoArgs info, CustomDrawDayNumberCellEventArgs e) {
            DrawCellFrame(info, e, info.ViewInfo.CalendarInfo.TodayFrameColor);
        }
    }
    /// <summary>
    /// Base painter for the whole calendar control; the header and line hooks are empty and left to
    /// subclasses.
    /// </summary>
    public class CalendarObjectPainterBase : StyleObjectPainter {
        /// <summary>
        /// Expects CalendarControlObjectInfoArgs; the minimum bounds start at the origin and take
        /// their size from the view info's best size.
        /// </summary>
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            CalendarControlObjectInfoArgs info = e as CalendarControlObjectInfoArgs;
            // CalcBestSize inside
            return new Rectangle(Point.Empty, info.ViewInfo.CalcBestSize(e.Cache));
        }
        /// <summary>
        /// Has a side effect: it re-runs the calendar layout within the view info's current bounds
        /// and then returns those same bounds.
        /// </summary>
        public override Rectangle CalcObjectBounds(ObjectInfoArgs e) {
            CalendarControlObjectInfoArgs info = e as CalendarControlObjectInfoArgs;
            info.ViewInfo.LayoutCalendar(info.ViewInfo.Bounds);
            return info.ViewInfo.Bounds;
        }
        public virtual void DrawBackground(CalendarControlInfoArgs e, Rectangle bounds) {
            e.ViewInfo.PaintAppearance.FillRectangle(e.Cache, bounds);
        }
        public override Rectangle GetObjectClientRectangle(ObjectInfoArgs e) {
            return e.Bounds;
        }
        public override Rectangle CalcBoundsByClientRectangle(ObjectInfoArgs e, Rectangle client) { return client; }
        /// <summary>
        /// Nothing at all is drawn when there are no day cells. The header is drawn only when
        /// ShowHeader is set and always before the content.
        /// </summary>
        public override void DrawObject(ObjectInfoArgs e) {
            CalendarControlObjectInfoArgs info = (CalendarControlObjectInfoArgs)e;
            if (info.ViewInfo.DayCells.Count == 0) return;
            if (info.ViewInfo.ShowHeader) DrawHeader(info);
            DrawContent(info);
        }
        /// <summary>
        /// Grid lines are drawn after the day cells so they stay on top. Week numbers and their
        /// separator belong only to the MonthInfo view.
        /// </summary>
        protected virtual void DrawContent(CalendarControlObjectInfoArgs e) {
            DrawWeekdaysAbbreviation(e);
            DrawWeekdaysAbbreviationSeparator(e);
            DrawDayCells(e);
            DrawCellLines(e);
            DrawCalendarUnderline(e);
            if (e.Calendar.View == DateEditCalendarViewType.MonthInfo) {
                DrawWeekNumbers(e);
                DrawWeekNumbersSeparator(e);
            }
        }
        /// <summary>
        /// Draws RowCount+1 horizontal and ColumnCount+1 vertical lines spaced by the actual cell
        /// size. Example: 6 rows 20 high starting at Y=40 put horizontal lines at 40, 60, up to
        /// 160. The week-number separator color is reused here, and a pen is fetched from the cache
        /// for each line.
        /// </summary>
        protected virtual void DrawCellLines(CalendarControlObjectInfoArgs e) {
            if (!e.Calendar.DrawCellLines) return;
            for(int i = 0; i <= e.ViewInfo.RowCount; i++) {
                e.Cache.DrawLine(e.Cache.GetPen(e.CalendarInfo.PaintStyle.WeekNumbersSeparatorColor, e.CalendarInfo.ScaleInteger(1)),
				new Point(e.ViewInfo.DayCellsBounds.X, e.ViewInfo.DayCellsBounds.Y + i * e.ViewInfo.ActualCellSize.Height),
				new Point(e.ViewInfo.DayCellsBounds.Right, e.ViewInfo.DayCellsBounds.Y + i * e.ViewInfo.ActualCellSize.Height));
            }
            for(int i = 0; i <= e.ViewInfo.ColumnCount; i++) {
                e.Cache.DrawLine(e.Cache.GetPen(e.CalendarInfo.PaintStyle.WeekNumbersSeparatorColor, e.CalendarInfo.ScaleInteger(1)),
                    new Point(e.ViewInfo.DayCellsBounds.X + i * e.ViewInfo.ActualCellSize.Width, e.ViewInfo.DayCellsBounds.Y),
                    new Point(e.ViewInfo.DayCellsBounds.X + i * e.ViewInfo.ActualCellSize.Width, e.ViewInfo.DayCellsBounds.Bottom)
                    );
            }
        }
        protected virtual void DrawHeader(CalendarControlObjectInfoArgs e) { }
        protected virtual void DrawHeaderButton(CalendarControlObjectInfoArgs e) { }
        /// <summary>
        /// Skipped when the calendar draws cell lines, so this separator is not drawn on top of the
        /// grid.
        /// </summary>
        protected virtual void DrawWeekNumbersSeparator(CalendarControlObjectInfoArgs e) {
            CalendarObjectViewInfoBase vi = e.ViewInfo;
            if (!vi.ShowWeekNumbers || vi.Calendar.DrawCellLines) return;
            e.Cache.DrawLine(e.Cache.GetPen(vi.WeekNumbersSeparatorColor, e.ViewInfo.CalendarInfo.ScaleInteger(1)), 
                vi.WeekNumbersSeparatorStartPoint, vi.WeekNumbersSeparatorEndPoint);
        }
        /// <summary>
        /// Unlike the week-number separator, this one requires the view info's DrawCellLines and is
        /// drawn only in the MonthInfo view.
        /// </summary>
        protected virtual void DrawWeekdaysAbbreviationSeparator(CalendarControlObjectInfoArgs e) {
            CalendarObjectViewInfoBase vi = e.ViewInfo;
            if (!vi.DrawCellLines) return;
            if (vi.View != DateEditCalendarViewType.MonthInfo) return;
            e.Cache.DrawLine(e.Cache.GetPen(vi.WeekDaysSeparatorColor, e.ViewInfo.CalendarInfo.ScaleInteger(1)),
				vi.WeekDaysSeparatorStartPoint, vi.WeekDaysSeparatorEndPoint);
        }
        /// <summary>
        /// Draws each week-number cell whose bounds intersect the current clip; the rest are
        /// skipped.
        /// </summary>
        protected void DrawWeekNumbers(CalendarControlObjectInfoArgs e) {
            GraphicsClip clipInfo = e.Cache.ClipInfo;
            int count = e.ViewInfo.WeekNumberCells.Count;
            for(int i = 0; i < count; i++) {
                CalendarCellViewInfo cell = e.ViewInfo.WeekNumberCells[i];
                if(!clipInfo.CanDraw(cell.Bounds)) continue;
                DrawWeekNumberCell(e, cell);
            }
        }
        protected virtual void DrawWeekDayAbbreviation(CalendarControlObjectInfoArgs e, CalendarCellViewInfo cell) {
            cell.Appearance.DrawString(e.Cache, cell.Text, cell.Bounds);
        }
        /// <summary>
        /// Abbreviation cells outside the clip region are skipped, the same way as day cells and
        /// week numbers.
        /// </summary>
        protected virtual void DrawWeekdaysAbbreviation(CalendarControlObjectInfoArgs e) {
            GraphicsClip clipInfo = e.Cache.ClipInfo;
            foreach(CalendarCellViewInfo cell in e.ViewInfo.WeekAbbreviationCells) {
                if(!clipInfo.CanDraw(cell.Bounds)) continue;
                DrawWeekDayAbbreviation(e, cell);
            }
        }
        protected virtual void DrawWeekNumbersLine(CalendarControlObjectInfoArgs e) { }
        protected virtual void DrawCalendarUnderline(CalendarControlObjectInfoArgs e) { }
        protected virtual void DrawUnderline(CalendarControlObjectInfoArgs info, int y) { }
        protected virtual void DrawLine(CalendarControlObjectInfoArgs info, System.Drawing.Rectangle r) { }
        /// <summary>
        /// A single cell args object is reused for every visible cell, with only its ViewInfo
        /// reassigned, so cell painters must not keep a reference to it after drawing.
        /// </summary>
        protected virtual void DrawDayCells(CalendarControlObjectInfoArgs e) {
            GraphicsClip clipInfo = e.Cache.ClipInfo;
            int count = e.ViewInfo.DayCells.Count;
            CalendarCellObjectInfoArgs info = new CalendarCellObjectInfoArgs(e.Cache, e, null);
            for(int i = 0; i < count; i++) {
                CalendarCellViewInfo cell = e.ViewInfo.DayCells[i];
                if(!clipInfo.CanDraw(cell.Bounds)) continue;
                info.ViewInfo = cell;
                DrawDayCell(info);
            }
        }
        /// <summary>
        /// The paint style decides which cell painter subclass draws the day cell.
        /// </summary>
        protected virtual void DrawDayCell(CalendarCellObjectInfoArgs info) {
            info.PaintStyle.DayCellPainter.DrawObject(info);
        }
        protected virtual void DrawWeekNumberCell(CalendarControlObjectInfoArgs e, CalendarCellViewInfo cell) {
            e.Cache.DrawString(cell.Text, cell.Appearance.Font, cell.Appearance.ForeColor, cell.Bounds,
                cell.Appearance.GetStringFormatInfo());
        }
    }
    /// <summary>
    /// Maps the active look-and-feel style to a painter for the calendar header and its arrow
    /// buttons.
    /// </summary>
    public static class CalendarHeaderHelper {
		/// <summary>
		/// The skin style gets a header painter bound to the given look and feel; every other style
		/// gets the plain header painter.
		/// </summary>
		public static ObjectPainter GetPainter(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) {
			if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin) return new CalendarHeaderSkinPainer(lookAndFeel);
			return new CalendarHeaderPainter();
		}
        /// <summary>
        /// Flat and Office2003 wrap the matching tab header button painters, Skin uses the calendar
        /// navigation button painter, and Style3D and UltraFlat use editor button painters. Any
        /// other style falls through to the WindowsXP painter.
        /// </summary>
        public static ObjectPainter GetArrowButtonPainter(DevExpress.LookAndFeel.UserLookAndFeel lookAndFeel) {
            if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Flat)
                return new EditorButtonPainter(new FlatTabHeaderButtonPainter());
            if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Office2003)
                return new EditorButtonPainter(new Office2003TabHeaderButtonPainter());
            if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin)
				return new SkinCalendarNavigationButtonPainter(lookAndFeel);
			if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Style3D)
                return EditorButtonHelper.GetPainter(BorderStyles.Style3D);
			if(lookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.UltraFlat)
                return EditorButtonHelper.GetPainter(BorderStyles.UltraFlat);
            return EditorButtonHelper.GetWindowsXPPainter();
        }
    }
} // DevExpress.XtraEditors.Calendar
