/*
 * Holds layout, appearance and click state for one calendar navigation button, which is either an
 * arrow or a text caption. CalcBestSize measures the button, either from a skin element or from
 * the content size passed through the paint style's navigation painter. CalcViewInfo then places
 * the button and centers the content, using the content size stored by that non-skin measuring
 * step. Clicks reach subscribers through the Click event.
 */
using System;
using System.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.Skins;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Animation;

namespace DevExpress.XtraEditors.Controls {
    public class ClassicNewCalendarNavigationButtonViewInfo : CalendarNavigationButtonViewInfo {
        public ClassicNewCalendarNavigationButtonViewInfo(CalendarAreaViewInfoBase viewInfo) : base(viewInfo) {}
    }
    public class FluentCalendarNavigationButtonViewInfo : CalendarNavigationButtonViewInfo {
        public FluentCalendarNavigationButtonViewInfo(CalendarAreaViewInfoBase viewInfo) : base(viewInfo) {}
    }
    public class CalendarNavigationButtonViewInfo : ICalendarClickableObject {
        /// <summary>
        /// ViewInfo may be null, in which case CalendarInfo stays null and AllowSkining reports
        /// false. Defaults are empty text, full opacity, no rotation and background drawing
        /// enabled.
        /// </summary>
        public CalendarNavigationButtonViewInfo(CalendarAreaViewInfoBase viewInfo) {
            this.ViewInfo = viewInfo;
            if (this.ViewInfo != null)
                CalendarInfo = this.ViewInfo.ViewInfo;
            Text = string.Empty;
            Opacity = 1f;
            SkinElementRotateFlip = RotateFlipType.RotateNoneFlipNone;
            AllowDrawBackground = true;
        }
        public SkinElement SkinElement { get; set; }
        public SkinElement BackgroundElement { get; set; }
        public bool AllowDrawBackground { get; set; }
        /// <summary>
        /// Skin info is returned only when a SkinElement is set and the Skin style is active. A
        /// null result sends the painter down its flat path.
        /// </summary>
        public virtual SkinElementInfo GetSkinElementInfo() {
            if(SkinElement != null && AllowSkining)
                return new SkinElementInfo(SkinElement, Bounds) { State = State, ImageIndex = -1 };
            return null;
        }
        protected bool AllowSkining {
            get { if(CalendarInfo == null) return false; return CalendarInfo.LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin; }
        }
        public RotateFlipType SkinElementRotateFlip { get; set; }
        public CalendarAreaViewInfoBase ViewInfo { get; internal set; }
        public CalendarViewInfoBase CalendarInfo { get; internal set; }
        public float Opacity { get; set; }
        public string Text { get; set; }
        /// <summary>
        /// Arrow kinds use the arrow appearances and Text uses the header appearances; within each
        /// set, the current state picks one.
        /// </summary>
        public virtual AppearanceObject PaintAppearance {
            get {
                if(Kind != CalendarNavigationButtonPredefines.Text)
                    return GetAppearance(State, 
                        CalendarInfo.PaintStyle.ArrowAppearance,
                        CalendarInfo.PaintStyle.HighlightArrowAppearance,
                        CalendarInfo.PaintStyle.PressedArrowAppearance);
                return GetAppearance(State, 
                    CalendarInfo.PaintStyle.HeaderAppearance, 
                    CalendarInfo.PaintStyle.HighlightHeaderAppearance,
                    CalendarInfo.PaintStyle.PressedHeaderAppearance);
            }
        }
        /// <summary>
        /// Pressed takes priority, then Hot; any other state uses the normal appearance.
        /// </summary>
        AppearanceObject GetAppearance(ObjectState State, AppearanceObject normal, AppearanceObject highlight, AppearanceObject pressed) {
            if(State == ObjectState.Pressed) return pressed;
            if(State == ObjectState.Hot) return highlight;
            return normal;
        }        
        public virtual SkinPaddingEdges ContentPadding { get { return new SkinPaddingEdges(CalendarInfo.ScaleInteger(3)); } }
        public Rectangle Bounds { get; set; }
        public Rectangle ContentBounds { get; set; }
        public CalendarNavigationButtonPredefines Kind { get; set; }
        public ObjectState State { get; set; }
        /// <summary>
        /// If ScaleInteger(9) returns 9, ArrowSize computes 9/2 = 4 by integer division, and 4 /
        /// tan(30°) ≈ 6.93 truncates to 6, giving a 6x9 arrow.
        /// </summary>
        protected virtual int ArrowHeight { get { return CalendarInfo.ScaleInteger(9); } }
        protected virtual Size ArrowSize {
            get {
                int height = ArrowHeight;
                return new Size((int)(height / 2 / Math.Tan(Math.PI / 6)), height);
            }
        }
        /// <summary>
        /// Left and Right share ArrowSize. Text measures the string with the paint appearance and
        /// rounds up to whole pixels. Any other kind measures as empty.
        /// </summary>
        protected internal virtual Size CalcContentSize() {
            switch(Kind) {
                case CalendarNavigationButtonPredefines.Right:
                case CalendarNavigationButtonPredefines.Left:
                    return ArrowSize;
                case CalendarNavigationButtonPredefines.Text:
                    return SizeFHelper.ToSizeCeiling(PaintAppearance.CalcTextSize(CalendarInfo.GInfo.Cache, Text, 0));
            }
            return Size.Empty;
        }
        /// <summary>
        /// The skin path returns the element's minimum size without touching Bounds or
        /// ContentBounds. Otherwise the content size is stored in ContentBounds and the padded size
        /// in Bounds, and CalcViewInfo later relies on that stored content size.
        /// </summary>
        public virtual Size CalcBestSize() {
            SkinElementInfo sinfo = GetSkinElementInfo();
            if(sinfo != null)
                return ObjectPainter.CalcObjectMinBounds(CalendarInfo.GInfo.Cache, SkinElementPainter.Default, sinfo).Size;
            ContentBounds = new Rectangle(ContentBounds.Location, CalcContentSize());
            Bounds = CalcBoundsByContentBounds(ContentBounds);
            return Bounds.Size;
        }
        /// <summary>
        /// The args' Bounds is set to the content, but the base painter's
        /// CalcBoundsByClientRectangle rebuilds its rectangle from content size and padding.
        /// </summary>
        protected virtual Rectangle CalcBoundsByContentBounds(Rectangle content) {
            return CalendarInfo.PaintStyle.NavigationButtonPainter.CalcBoundsByClientRectangle(
                new CalendarNavigationButtonInfoArgs(CalendarInfo.GInfo.Cache, this) { Bounds = content }
            );
        }
        public virtual void CalcViewInfo(Rectangle bounds) {
            Bounds = bounds;
            ContentBounds = CalcContentBounds(Bounds);
        }
        /// <summary>
        /// Centers the stored content size inside the given rectangle; the parameter shadows the
        /// Bounds property. For example, bounds (10,20,30,25) and content 6x9 give (22,28,6,9).
        /// </summary>
        protected virtual Rectangle CalcContentBounds(Rectangle Bounds) {
            return new Rectangle(Bounds.X + (Bounds.Width - ContentBounds.Size.Width) / 2, Bounds.Y + (Bounds.Height - ContentBounds.Size.Height) / 2, ContentBounds.Size.Width, ContentBounds.Size.Height);
        }
        public event EventHandler Click;
        /// <summary>
        /// Raised through the calendar clickable contract. With no subscribers nothing happens, and
        /// a press alone is ignored.
        /// </summary>
        void ICalendarClickableObject.OnClick() {
            if(Click != null)
                Click(this, EventArgs.Empty);
        }
        void ICalendarClickableObject.OnPress() { }
        /// <summary>
        /// Copies only Text, Bounds, Kind and State; all other members keep their constructor
        /// defaults, and Click has no subscribers. The result is always a plain
        /// CalendarNavigationButtonViewInfo, even when a derived type is cloned.
        /// </summary>
        public CalendarNavigationButtonViewInfo Clone() {
            CalendarNavigationButtonViewInfo clone = new CalendarNavigationButtonViewInfo(this.ViewInfo);
            clone.Text = Text;
            clone.Bounds = Bounds;
            clone.Kind = Kind;
            clone.State = State;
            return clone;
        }
    }
}
