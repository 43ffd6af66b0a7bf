/*
 * Turns the header into a single centered month caption between two full-height arrow buttons. The
 * year buttons and year caption are switched off. The arrows take dedicated left and right skin
 * elements instead of the flipped shared one. Under a skin, the header's background element drives
 * both size conversions: content size grows to the element's outer bounds, and outer bounds shrink
 * to its client rectangle. Pressing the header asks the view info to show the popup month list,
 * and clicking it does nothing.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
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
	public class ClassicNewCalendarHeaderViewInfo : CalendarHeaderViewInfo, ICalendarClickableObject {
		/// <summary>
		/// Clearing these flags makes sizing and skinning skip the year buttons;
		/// ShowYearNavigationButtons is also forced to false below, which keeps them out of hit
		/// testing and placement.
		/// </summary>
		public ClassicNewCalendarHeaderViewInfo(CalendarViewInfoBase viewInfo) : base(viewInfo) {
			ShowYearIncreaseButton = false;
			ShowYearDecreaseButton = false;
		}
		protected internal virtual SkinElement GetLeftArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarLeftArrowClassicNew];
		}
		protected internal virtual SkinElement GetRightArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarRightArrowClassicNew];
		}
		protected override void InitializeMonthIncreaseSkinElement() {
			MonthIncreaseButton.SkinElement = GetRightArrowElement();
		}
		protected override void InitializeMonthDecreaseSkinElement() {
			MonthDecreaseButton.SkinElement = GetLeftArrowElement();
		}
		/// <summary>
		/// Keeps the base X and width but stretches the button to the full content height.
		/// </summary>
		protected override Rectangle CalcMonthDecreaseButtonBounds() {
			Rectangle res = base.CalcMonthDecreaseButtonBounds();
			return new Rectangle(res.X, ContentBounds.Y, res.Width, ContentBounds.Height);
		}
		protected internal override bool ShowYearNavigationButtons { get { return false; } }
		public override bool ShowYearCaption { get { return false; } }
		protected override Rectangle CalcMonthIncreaseButtonBounds() {
			// Placed flush with the right content edge at full height, instead of right after the
			// caption.
			return new Rectangle(ContentBounds.Right - MonthIncreaseButton.Bounds.Width, ContentBounds.Y, MonthIncreaseButton.Bounds.Width, ContentBounds.Height);
		}
		/// <summary>
		/// The caption is centered in the content and capped to the room between the arrows.
		/// Example: content 200 wide, arrows 24, indent 0 gives w = 152, so a caption 180 wide is
		/// cut to 152 at X+24, and a caption 100 wide sits at X+50.
		/// </summary>
		protected override Rectangle CalcMonthCaptionBounds() {
			int w = ContentBounds.Width - MonthIncreaseButton.Bounds.Width * 2 - RealButtonToCaptionIndent * 2;
			int monthCaptionWidth = MonthCaptionBounds.Width;
			if(monthCaptionWidth > w) monthCaptionWidth = w;
			return new Rectangle(ContentBounds.X + (ContentBounds.Width - monthCaptionWidth) / 2, ContentBounds.Y + (ContentBounds.Height - MonthCaptionBounds.Height) / 2, monthCaptionWidth, MonthCaptionBounds.Height);
		}
		/// <summary>
		/// Returns null when the active skin has no such element, and both size conversions below
		/// then fall back to the unchanged size or bounds.
		/// </summary>
		protected internal override SkinElementInfo GetBackgroundInfo() {
			SkinElement src = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarHeaderClassicNew];
			if(src != null)
				return new SkinElementInfo(src, Bounds) { Cache = ViewInfo.GInfo.Cache };
			return null;
		}
		/// <summary>
		/// Styles other than Skin use the base conversion.
		/// </summary>
		protected override Size CalcSizeFromContentSize(Size contentSize) {
			if(ViewInfo.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
				return base.CalcSizeFromContentSize(contentSize);
			SkinElementInfo info = GetBackgroundInfo();
			if(info == null) return contentSize;
			return SkinElementPainter.Default.CalcBoundsByClientRectangle(info, new Rectangle(Point.Empty, contentSize)).Size;
		}
		/// <summary>
		/// The inverse of CalcSizeFromContentSize: the outer bounds shrink to the skin element's
		/// client rectangle.
		/// </summary>
		protected override Rectangle CalcContentBounds(Rectangle bounds) {
			if(ViewInfo.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
				return base.CalcContentBounds(bounds);
			SkinElementInfo info = GetBackgroundInfo();
			if(info == null) return bounds;
			return SkinElementPainter.Default.GetObjectClientRectangle(info, bounds);
		}
		void ICalendarClickableObject.OnClick() {
		}
		void ICalendarClickableObject.OnPress() {
			((ClassicNewCalendarViewInfo)ViewInfo).CheckShowPopupMonthList();
		}
	}
}
