/*
 * Builds the header of one month or year block in a calendar grid: the caption text, its size, its
 * content rectangle and which navigation buttons appear. The caption comes from the block's
 * CurrentDate and the calendar's view type, and it is clamped to the calendar's MinValue and
 * MaxValue. Only blocks in the first row get buttons: decrease buttons on the first column and
 * increase buttons on the last. CalcContentBounds reads Size.Height, so CalcBestSize has to run
 * before CalcViewInfo. The clickable subclass reads padding from MonthHeaderPadding, and the
 * ClassicNew variant hides the year buttons, takes its margins and arrows from skin elements,
 * centres the caption and reacts to a press on it.
 */
using System;
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Paint;
using DevExpress.Utils.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Design;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Calendar;
using System.Windows.Forms;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraEditors.Controls {
	public class CalendarObjectHeaderViewInfoBase : CalendarHeaderViewInfo {
		public CalendarObjectHeaderViewInfoBase(CalendarObjectViewInfoBase viewInfo) : base(viewInfo.CalendarInfo) {
			CalendarObjectInfo = viewInfo;
		}
		protected override int ButtonToCaptionIndent { get { return base.ButtonToCaptionIndent; } }
		protected override int CaptionIndent { get { return ViewInfo.ScaleInteger(2); } }
		public CalendarObjectViewInfoBase CalendarObjectInfo { get; private set; }
		protected DateTime CurrentMonth { get { return CalendarObjectInfo.CurrentDate; } }
		public string Caption { get; protected set; }
		public override void UpdateContent() {
			base.UpdateContent();
			Caption = GetHeaderText();
		}
		protected override DateTime DateTime { get { return CalendarObjectInfo.CurrentDate; } }
		/// <summary>
		/// In month view the base choice stands; in every other view the block's own DateTime is
		/// used.
		/// </summary>
		protected override DateTime GetSelectedMonthDateTime() {
			if(CalendarObjectInfo.View == DateEditCalendarViewType.MonthInfo)
				return base.GetSelectedMonthDateTime();
			return CalendarObjectInfo.DateTime;
		}
		protected virtual string GetHeaderText() { return GetHeaderText(CurrentMonth); }
		/// <summary>
		/// The bounds are inclusive. A date outside the format's calendar makes GetHeaderText
		/// return an empty caption rather than formatting an unsupported date.
		/// </summary>
		protected bool IsLocalizedDateValid(DateTime date) {
			return date >= Calendar.DateFormat.Calendar.MinSupportedDateTime && date <= Calendar.DateFormat.Calendar.MaxSupportedDateTime;
		}
		protected virtual string GetHeaderText(DateTime dateTime) {
			if(!IsLocalizedDateValid(dateTime))
				return String.Empty;
			string headerText = GetHeaderTextCore(dateTime);
			return ViewInfo.GetTextCase(headerText, Calendar.CaseMonthNames);
		}
		/// <summary>
		/// Used only when interval captions are on. YearInfo shows a single year, YearsInfo shows
		/// CurrentDate through nine years later, and YearsGroupInfo shows a hundred-year span. Each
		/// range is clamped to MinValue and MaxValue. Any other view falls through to "month name
		/// year".
		/// </summary>
		protected virtual string GetHeaderTextCore(DateTime dateTime) {
			if(UseDateIntervalCaption) {
				switch(Calendar.View) {
					case DateEditCalendarViewType.YearInfo:
						return YearToString(dateTime);
					case DateEditCalendarViewType.YearsInfo:
						DateTime  min = CalendarObjectInfo.CurrentDate;
						if(min < Calendar.MinValue)
							min = Calendar.MinValue;
						DateTime max = CalendarObjectInfo.CurrentDate.AddYears(9);
						if(max > Calendar.MaxValue) max = Calendar.MaxValue;
						return YearsToString(min, max);
					case DateEditCalendarViewType.YearsGroupInfo:
						int minYear = CalendarObjectInfo.CurrentDate.Year;
						// The clamped lower year is rounded down to its decade; for example, a
						// MinValue year of 1753 gives 1750.
						if(minYear < Calendar.MinValue.Year) minYear = Calendar.MinValue.Year / 10 * 10;
						int maxYear = CalendarObjectInfo.CurrentDate.Year + 99;						
						// The clamped upper year is rounded to the end of its decade; for example,
						// a MaxValue year of 2057 gives 2059 instead of 2099.
						if(maxYear  > Calendar.MaxValue.Year) maxYear  =  Calendar.MaxValue.Year / 10 * 10 + 9;
						return YearsToString(minYear, maxYear);
				}
			}
			return string.Format("{0} {1}", Calendar.DateFormat.GetMonthName(dateTime.Month ), YearToString(dateTime));
		}
		/// <summary>
		/// Measures the caption of all twelve months of the current year and keeps the widest width
		/// and tallest height, so the header fits whichever month is shown.
		/// </summary>
		protected virtual Size CalcHeaderTextSize() {
			Size result = Size.Empty;
			for(int i = 1; i <= 12; i++) {
				DateTime date = new DateTime(CurrentMonth.Year, i, 1);
				Size textSize = SizeFHelper.ToSizeCeiling(ViewInfo.PaintStyle.CalendarHeaderAppearance.CalcTextSize(ViewInfo.GInfo.Cache, GetHeaderText(date), 0));
				result.Width = Math.Max(textSize.Width, result.Width);
				result.Height = Math.Max(textSize.Height, result.Height);
			}
			return result;
		}
		protected virtual SkinPaddingEdges GetHeaderContentPaddings() {
			return new SkinPaddingEdges(ViewInfo.ScaleInteger(5));
		}
		/// <summary>
		/// The base layout runs first; the button flags are then recomputed from the block's grid
		/// position and the date limits.
		/// </summary>
		public override void CalcViewInfo(Rectangle bounds) {
			base.CalcViewInfo(bounds);
			ShowMonthDecreaseButton = ShouldShowMonthDecrease();
			ShowMonthIncreaseButton = ShouldShowMonthIncrease();
			ShowYearDecreaseButton = ShouldShowYearDecrease();
			ShowYearIncreaseButton = ShouldShowYearIncrease();
		}
		protected virtual bool ShouldShowYearIncrease() {
			if(CalendarObjectInfo.Column != ViewInfo.ActualColumnCount - 1 || CalendarObjectInfo.Row != 0 || Calendar == null) return false;
			return CalendarObjectInfo.CurrentDate.Year < Calendar.MaxValue.Year;
		}
		protected virtual bool ShouldShowYearDecrease() {
			if(CalendarObjectInfo.Column != 0 || CalendarObjectInfo.Row != 0 || Calendar == null) return false;
			return CalendarObjectInfo.CurrentDate.Year > Calendar.MinValue.Year;
		}
		/// <summary>
		/// Compares the last second of the current month with MaxValue. For March 2024 that is 31
		/// March 23:59:59, so a MaxValue at noon on 31 March hides the button.
		/// </summary>
		protected virtual bool ShouldShowMonthIncrease() {
			if(CalendarObjectInfo.Column != ViewInfo.ActualColumnCount - 1 || CalendarObjectInfo.Row != 0 || Calendar == null) return false;
			DateTime currentDate = CalendarObjectInfo.CurrentDate;
			DateTime lastMonthDate = new DateTime(currentDate.Year, currentDate.Month, DateTime.DaysInMonth(currentDate.Year, currentDate.Month), 23, 59, 59);
			return lastMonthDate < Calendar.MaxValue;
		}
		/// <summary>
		/// Compares the first moment of the month with MaxValue's counterpart, MinValue. A MinValue
		/// exactly at 1 March 00:00 hides the button, because the test is strict.
		/// </summary>
		protected virtual bool ShouldShowMonthDecrease() {
			if(CalendarObjectInfo.Column != 0 || CalendarObjectInfo.Row != 0 || Calendar == null) return false;
			DateTime currentDate = CalendarObjectInfo.CurrentDate;
			DateTime lastMonthDate = new DateTime(currentDate.Year, currentDate.Month, 1, 0, 0, 0);
			return lastMonthDate > Calendar.MinValue;
		}
		protected virtual Size CalcHeaderSize() {
			Size result = CalcHeaderTextSize();
			SkinPaddingEdges margins = GetHeaderContentPaddings();
			result.Width += margins.Width; result.Height += margins.Height;
			return result;
		}
		/// <summary>
		/// The Vista view sizes the header from the month captions; other views pad the base size.
		/// </summary>
		protected override Size CalcBestSizeCore() {
			if(Calendar.ActualCalendarView == DevExpress.XtraEditors.Repository.CalendarView.Vista)
				return CalcHeaderSize();
			Size result = base.CalcBestSizeCore();
			SkinPaddingEdges margins = GetHeaderContentPaddings();
			result.Width += margins.Width; result.Height += margins.Height;
			return result;
		}
		/// <summary>
		/// Height comes from Size, not from the given bounds, and the result is then inset by the
		/// paddings. For example, bounds (0,0,200,40) with Size.Height 30 and padding 5 on every
		/// side give (5,5,190,20).
		/// </summary>
		protected override Rectangle CalcContentBounds(Rectangle bounds) {
			bounds.Height = Size.Height;
			SkinPaddingEdges margins = GetHeaderContentPaddings();
			return new Rectangle(bounds.X + margins.Left, bounds.Y + margins.Top, bounds.Width - margins.Width, bounds.Height - margins.Height);
		}
		public virtual void Offset(Rectangle bounds) {
			CalcViewInfo(bounds);
		}
	}
	public class CalendarObjectHeaderViewInfo : CalendarObjectHeaderViewInfoBase, ICalendarClickableObject {
		public CalendarObjectHeaderViewInfo(CalendarObjectViewInfoBase viewInfo) : base(viewInfo) { }
		/// <summary>
		/// A MonthHeaderPadding.All other than -1 means explicit padding is used as given.
		/// Otherwise only 5 scaled pixels are added at the top and the bottom.
		/// </summary>
		protected override SkinPaddingEdges GetHeaderContentPaddings() {
			if(Calendar.MonthHeaderPadding.All != -1) {
				return new SkinPaddingEdges(Calendar.MonthHeaderPadding.Left, Calendar.MonthHeaderPadding.Top, Calendar.MonthHeaderPadding.Right, Calendar.MonthHeaderPadding.Bottom);
			}			
			return new SkinPaddingEdges(0, ViewInfo.ScaleInteger(5), 0, ViewInfo.ScaleInteger(5));
		}
		/// <summary>
		/// Explicit interface members forward to virtual cores so that subclasses can handle clicks
		/// and presses.
		/// </summary>
		void ICalendarClickableObject.OnClick() {
			OnClickCore();
		}
		void ICalendarClickableObject.OnPress() {
			OnPressCore();
		}
		protected virtual void OnPressCore() {			
		}
		protected virtual void OnClickCore()  {			
		}
	}
	public class FlientCalendarObjectHeaderViewInfo : ClassicNewCalendarObjectHeaderViewInfo {
		public FlientCalendarObjectHeaderViewInfo(CalendarObjectViewInfoBase viewInfo)
			: base(viewInfo) { }
	}
	public class ClassicNewCalendarObjectHeaderViewInfo : CalendarObjectHeaderViewInfo {
		public ClassicNewCalendarObjectHeaderViewInfo(CalendarObjectViewInfoBase viewInfo)
			: base(viewInfo) {
			// Cleared here, and the ShouldShow overrides keep them false after every CalcViewInfo.
			ShowYearDecreaseButton = false;
			ShowYearIncreaseButton = false;
		}
		protected override bool ShouldShowYearDecrease() {
			return false;
		}
		protected override bool ShouldShowYearIncrease() {
			return false;
		}
		/// <summary>
		/// Under a skin, the header skin element's content margins are used when that element
		/// exists; otherwise the parent padding rules apply.
		/// </summary>
		protected override SkinPaddingEdges GetHeaderContentPaddings() {
			if(ViewInfo.LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
				return base.GetHeaderContentPaddings();
			SkinElementInfo info = GetBackgroundInfo();
			if(info == null)
				return base.GetHeaderContentPaddings();
			return info.Element.ContentMargins;
		}
		/// <summary>
		/// The caption is month name plus year, formatted with the calendar's DateFormat, with
		/// month-name casing applied.
		/// </summary>
		protected override string GetMonthCaption() {
			DateTime time = GetSelectedMonthDateTime();
			return ViewInfo.GetTextCase(time.ToString("MMMM yyyy", Calendar.DateFormat), Calendar.CaseMonthNames);
		}
		/// <summary>
		/// Widens the base month text by a measured trailing text and keeps the taller of the two
		/// heights.
		/// </summary>
		protected override Size CalcMonthTextSize() {
			Size size = base.CalcMonthTextSize();
			Size yearSize = ViewInfo.PaintStyle.HeaderAppearance.CalcTextSize(ViewInfo.GInfo.Cache, Calendar.DateTime.ToString(" YYYY"), 0).ToSize();
			return new Size(size.Width + yearSize.Width, Math.Max(size.Height, yearSize.Height));
		}
		public override void CalcViewInfo(Rectangle bounds) {
			base.CalcViewInfo(bounds);
		}
		protected internal virtual SkinElement GetLeftArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarLeftArrowClassicNew];
		}
		protected internal virtual SkinElement GetRightArrowElement() {
			return EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarRightArrowClassicNew];
		}		
		/// <summary>
		/// The arrow skin elements are assigned after the base setup, so the ClassicNew arrows take
		/// the place of whatever the base assigned.
		/// </summary>
		protected override void UpdateSkinInfo() {
			base.UpdateSkinInfo();			
			MonthIncreaseButton.SkinElement = GetRightArrowElement();
			MonthDecreaseButton.SkinElement = GetLeftArrowElement();
		}
		/// <summary>
		/// Left empty, so the increase button's element comes only from UpdateSkinInfo.
		/// </summary>
		protected override void InitializeMonthIncreaseSkinElement() { }
		/// <summary>
		/// Keeps the button's computed width and stretches it to the full content height at the
		/// left edge.
		/// </summary>
		protected override Rectangle CalcMonthDecreaseButtonBounds() {
			return new Rectangle(ContentBounds.X, ContentBounds.Y, MonthDecreaseButton.Bounds.Width, ContentBounds.Height);
		}
		protected override Rectangle CalcMonthIncreaseButtonBounds() {
			return new Rectangle(ContentBounds.Right - MonthIncreaseButton.Bounds.Width, ContentBounds.Y, MonthIncreaseButton.Bounds.Width, ContentBounds.Height);
		}
		public override bool ShowYearCaption { get { return false; } }
		/// <summary>
		/// Centres the caption. For example, a content width of 200 and a caption width of 120 give
		/// an X offset of 40.
		/// </summary>
		protected override Rectangle CalcMonthCaptionBounds() {
			return new Rectangle(ContentBounds.X + (ContentBounds.Width - MonthCaptionBounds.Width) / 2,
				ContentBounds.Y + (ContentBounds.Height - MonthCaptionBounds.Height) / 2,
				MonthCaptionBounds.Width,
				MonthCaptionBounds.Height);
		}
		/// <summary>
		/// A point on the caption that no other part claimed makes this header the hit object with
		/// EditMonth, so a press reaches OnPressCore.
		/// </summary>
		public override void CalcHitInfo(CalendarHitInfo hitInfo) {
			base.CalcHitInfo(hitInfo);
			if(hitInfo.HitObject == null && hitInfo.ContainsSet(MonthCaptionBounds, CalendarHitInfoType.EditMonth))
				hitInfo.HitObject = this;
		}
		/// <summary>
		/// Requires the owning view info to be a ClassicNewCalendarViewInfo, because ViewInfo is
		/// cast to that type.
		/// </summary>
		protected override void OnPressCore() {
			((ClassicNewCalendarViewInfo)ViewInfo).CheckShowPopupMonthList();
		}
		/// <summary>
		/// Returns null when the active skin lacks the header element; GetHeaderContentPaddings
		/// then falls back.
		/// </summary>
		protected internal override SkinElementInfo GetBackgroundInfo() {
			SkinElement element = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarHeaderClassicNew];
			if(element != null) return new SkinElementInfo(element, Bounds) { Cache = ViewInfo.GInfo.Cache };
			return null;
		}
	}	
}
