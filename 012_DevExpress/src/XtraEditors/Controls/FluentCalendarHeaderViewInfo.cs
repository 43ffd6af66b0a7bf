/*
 * Fluent layout of the header: one caption holding both month and year sits at the left, and both
 * month arrows sit together at the right, separated by ButtonIndent. Up and down arrow skin
 * elements replace the left and right ones. A bottom indent, HeaderToContentIndent, is added to
 * the best height and taken off the bounds before the client rectangle is computed, so size and
 * layout stay consistent. Clicking the header calls IncView on the calendar, and pressing it does
 * nothing.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using System;
using System.Drawing;
using DevExpress.XtraEditors.Calendar;
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.LookAndFeel;
using System.Windows.Forms;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Paint;
using DevExpress.XtraEditors.Drawing;
namespace DevExpress.XtraEditors.Controls {
	public class FluentCalendarHeaderViewInfo : ClassicNewCalendarHeaderViewInfo, ICalendarClickableObject {
		public FluentCalendarHeaderViewInfo(CalendarViewInfoBase viewInfo) : base(viewInfo) {
		}
		/// <summary>
		/// Under a skin, the gap comes from the skin's arrows-indent option with 40 as the default;
		/// otherwise it is 40. The value is scaled in both cases.
		/// </summary>
		protected override int ButtonIndent { 
			get { 
				if(ViewInfo.PaintStyle.IsSkinned) 
					return ViewInfo.ScaleInteger(EditorsSkins.GetSkin(ViewInfo.LookAndFeel).Properties.GetInteger(EditorsSkins.OptFluentCalendarArrowsIndent, 40));
				return ViewInfo.ScaleInteger(40);
			} 
		}
		protected internal override SkinElement GetLeftArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinFluentCalendarUpArrow];
		}
		protected internal override SkinElement GetRightArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinFluentCalendarDownArrow];
		}
		/// <summary>
		/// Year measurement is skipped entirely. The arrows take their own best sizes instead of
		/// NavigationButtonSize. The decrease button's size fills the year-caption slot of
		/// CalcContentBestSize. Example: caption 120, arrows 16, CaptionIndent 10 gives 120+32 +
		/// 16+32 + 10 = 210.
		/// </summary>
		protected override Size CalcBestSizeCore() {
			MonthTextSize = ViewInfo.MonthTextSize;
			MonthCaptionBounds = new Rectangle(MonthCaptionBounds.Location, CalcCaptionSize(MonthTextSize));
			UpdateSkinInfo();
			MonthIncreaseButton.Bounds = new Rectangle(MonthIncreaseButton.Bounds.Location, MonthIncreaseButton.CalcBestSize());
			MonthDecreaseButton.Bounds = new Rectangle(MonthDecreaseButton.Bounds.Location, MonthDecreaseButton.CalcBestSize());
			Size contentSize = CalcContentBestSize(MonthCaptionBounds.Size, MonthDecreaseButton.Bounds.Size, MonthIncreaseButton.Bounds.Size);
			return CalcSizeFromContentSize(contentSize);
		}
		protected override Rectangle CalcMonthDecreaseButtonBounds() {
			// Example: Right 300, arrows 16, ButtonIndent 40 puts the decrease arrow at 228 and
			// the increase arrow at 284.
			return new Rectangle(ContentBounds.Right - MonthIncreaseButton.Bounds.Width - MonthDecreaseButton.Bounds.Width - ButtonIndent, ContentBounds.Y + (ContentBounds.Height - MonthDecreaseButton.Bounds.Height) / 2, MonthDecreaseButton.Bounds.Width, MonthDecreaseButton.Bounds.Height);
		}
		protected override Rectangle CalcMonthIncreaseButtonBounds() {
			return new Rectangle(ContentBounds.Right - MonthIncreaseButton.Bounds.Width, ContentBounds.Y + (ContentBounds.Height - MonthIncreaseButton.Bounds.Height) / 2, MonthIncreaseButton.Bounds.Width, MonthIncreaseButton.Bounds.Height);
		}
		protected override Rectangle CalcMonthCaptionBounds() {
			// The caption starts at the left content edge, and its width is the smaller of the
			// measured width and the room left of the arrows.
			int w = ContentBounds.Width - MonthIncreaseButton.Bounds.Width * 2 - RealButtonToCaptionIndent - ButtonIndent;
			w = Math.Min(w, MonthCaptionBounds.Width);
			return new Rectangle(ContentBounds.X, ContentBounds.Y + (ContentBounds.Height - MonthCaptionBounds.Height) / 2, w, MonthCaptionBounds.Height);
		}
		protected override string GetMonthCaption() {
			// Formats month and year into one caption, which is why this header shows no separate
			// year caption.
			return ViewInfo.GetTextCase(DateTime.ToString("MMMM yyyy", ViewInfo.Calendar.DateFormat), Calendar.CaseMonthNames);
		}
		void ICalendarClickableObject.OnClick() {
			((CalendarControl)Calendar).IncView();
		}
		void ICalendarClickableObject.OnPress() {
		}
		protected override SkinPaddingEdges DefaultCaptionPadding {
			// Each padding edge is scaled through ViewInfo.ScaleInteger.
			get {
				return new SkinPaddingEdges(ViewInfo.ScaleInteger(2), ViewInfo.ScaleInteger(5), ViewInfo.ScaleInteger(2), ViewInfo.ScaleInteger(5));
			}
		}
		protected internal override SkinElementInfo GetBackgroundInfo() {
			SkinElement src = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinFluentCalendarHeader];
			if(src != null)
				return new SkinElementInfo(src, Bounds) { Cache = ViewInfo.GInfo.Cache };
			return null;
		}
		/// <summary>
		/// Under a skin, the value comes from the skin's header-bottom-indent option with 25 as the
		/// default; otherwise it is 25. The value is scaled in both cases.
		/// </summary>
		protected int HeaderToContentIndent {
			get {
				if(ViewInfo.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
					return ViewInfo.ScaleInteger(25);
				return ViewInfo.ScaleInteger(EditorsSkins.GetSkin(ViewInfo.LookAndFeel).Properties.GetInteger(EditorsSkins.OptFluentCalendarHeaderBottomIndent, 25));
			}
		}
		protected override Size CalcSizeFromContentSize(Size contentSize) {
			Size res = base.CalcSizeFromContentSize(contentSize);
			// Adds the indent below the content so the header keeps a gap above what follows.
			res.Height += HeaderToContentIndent;
			return res;
		}
		protected override Rectangle CalcContentBounds(Rectangle bounds) {
			// Takes the same indent off the bottom before the base calculation, matching
			// CalcSizeFromContentSize.
			bounds.Height -= HeaderToContentIndent;
			return base.CalcContentBounds(bounds);
		}
	}
}
