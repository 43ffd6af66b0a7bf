/*
 * Lays out, hit-tests and animates a Vista-style calendar header made of a today button, a caption
 * button showing the visible date or date range, and up to four arrow buttons for month and year
 * steps. Each button is created lazily on first access and wired once to a click handler on the
 * control's VistaCalendarControlHandler. CalcBestSizeCore measures the buttons and sums them into
 * a header size, and CalcViewInfo then places them inside ContentBounds and, when auto-show is on,
 * recomputes which arrows are visible from the calendar's MinValue and MaxValue. The caption's
 * opacity follows the content animation progress. A matching footer class turns off its own today
 * button.
 */
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.XtraEditors.Calendar;
namespace DevExpress.XtraEditors.Controls {
	public class VistaCalendarHeaderViewInfo : CalendarHeaderViewInfo {
		/// <summary>
		/// In the month view the second pair of arrows steps by year. In other views
		/// GetYearDecreaseButton and GetYearIncreaseButton hand back the first pair instead.
		/// </summary>
		CalendarNavigationButtonViewInfo backwardArrow, backwardArrow2;
		CalendarNavigationButtonViewInfo forwardArrow, forwardArrow2;
		CalendarNavigationButtonViewInfo todayButton, captionButton;
		public VistaCalendarHeaderViewInfo(CalendarViewInfoBase viewInfo)
			: base(viewInfo) {
				// All four direction flags start true. CheckArrowButtonsVisibility may later lower
				// them when AutoShowScrollButtons is on.
				ShowMonthIncreaseButton = true;
				ShowMonthDecreaseButton= true;
				ShowYearIncreaseButton = true;
				ShowYearDecreaseButton = true;
		}
		protected internal override void ResetAnimation() {
			base.ResetAnimation();
			// Restores full caption opacity, so a caption left faded by OnStateChanged is shown at
			// full strength again.
			CaptionButton.Opacity = 1.0f;
		}
		/// <summary>
		/// Compares the hit object by reference with each button and refreshes that button's state
		/// under the matching hit type. True tells the caller the header handled the hit; false
		/// means none of the six buttons matched.
		/// </summary>
		protected internal override bool UpdateVisualInfo(CalendarHitInfo info) {
			if(info.HitObject == TodayButton) {
				CheckButtonState(CalendarHitInfoType.CurrentDate, TodayButton);
				return true;
			}
			if(info.HitObject == CaptionButton) {
				CheckButtonState(CalendarHitInfoType.Caption, CaptionButton);
				return true;
			}
			if(info.HitObject == BackwardArrow) {
				CheckButtonState(CalendarHitInfoType.LeftArrow, BackwardArrow);
				return true;
			}
			if(info.HitObject == ForwardArrow) {
				CheckButtonState(CalendarHitInfoType.RightArrow, ForwardArrow);
				return true;
			}
			if(info.HitObject == BackwardArrow2) {
				CheckButtonState(CalendarHitInfoType.LeftArrow2, BackwardArrow2);
				return true;
			}
			if(info.HitObject == ForwardArrow2) {
				CheckButtonState(CalendarHitInfoType.RightArrow2, ForwardArrow2);
				return true;
			}
			return false;
		}
		/// <summary>
		/// Left empty and does not call the base implementation, so nothing happens before the view
		/// switches.
		/// </summary>
		protected internal override void OnStateChanging(DateEditCalendarViewType prevView, DateEditCalendarViewType currView) {
		}
		protected internal override void OnStateChanged(DateEditCalendarViewType prevView, DateEditCalendarViewType currView) {
			base.OnStateChanged(prevView, currView);
			// When content animates, the caption is hidden here and fades back in through
			// UpdateContentAnimationParams.
			if(ViewInfo.CanAnimateContent) {
				CaptionButton.Opacity = 0.0f;
			}
		}
		protected internal override void UpdateContentAnimationParams() {
			// Opacity follows the progress value directly; for example, a progress of 0.5 gives a
			// half-transparent caption.
			CaptionButton.Opacity = ViewInfo.AnimatedContentProgress;
		}
		public CalendarNavigationButtonViewInfo BackwardArrow {
			get {
				// Creation happens only while the field is null, so the click handler is
				// subscribed exactly once per button.
				if(backwardArrow == null) {
					backwardArrow = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Left);
					backwardArrow.Click += new EventHandler(Handler.OnBackwardArrowClick);
				}
				return backwardArrow;
			}
		}
		public CalendarNavigationButtonViewInfo BackwardArrow2 {
			get {
				if(backwardArrow2 == null) {
					// Uses the same Left predefine as BackwardArrow; the two differ only in the
					// click handler they raise.
					backwardArrow2 = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Left);
					backwardArrow2.Click += new EventHandler(Handler.OnBackwardArrow2Click);
				}
				return backwardArrow2;
			}
		}
		/// <summary>
		/// The cast throws InvalidCastException if the control's handler is not a
		/// VistaCalendarControlHandler. That cast runs the first time any button is created.
		/// </summary>
		protected VistaCalendarControlHandler Handler { get { return (VistaCalendarControlHandler)DateEditCalendar.Handler; } }
		public CalendarNavigationButtonViewInfo ForwardArrow {
			get {
				if(forwardArrow == null) {
					forwardArrow = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Right);
					forwardArrow.Click += new EventHandler(Handler.OnForwardArrowClick);
				}
				return forwardArrow;
			}
		}
		public CalendarNavigationButtonViewInfo ForwardArrow2 {
			get {
				if(forwardArrow2 == null) {
					forwardArrow2 = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Right);
					forwardArrow2.Click += new EventHandler(Handler.OnForwardArrow2Click);
				}
				return forwardArrow2;
			}
		}
		public CalendarNavigationButtonViewInfo TodayButton {
			get {
				if(todayButton == null) {
					todayButton = CreateTodayButton();
					todayButton.Click += new EventHandler(Handler.OnTodayCaptionButtonClick);
				}
				return todayButton;
			}
		}
		/// <summary>
		/// Virtual factory; the caption text is set at creation and refreshed again in
		/// UpdateContent.
		/// </summary>
		protected virtual CalendarNavigationButtonViewInfo CreateTodayButton() {
			CalendarNavigationButtonViewInfo res = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Text);
			res.Text = GetTodayCaption();
			return res;
		}
		public CalendarNavigationButtonViewInfo CaptionButton {
			get {
				if(captionButton == null) {
					captionButton = CreateCaptionButton();
					captionButton.Click += new EventHandler(Handler.OnCaptionButtonClick);
				}
				return captionButton;
			}
		}
		protected virtual CalendarNavigationButtonViewInfo CreateCaptionButton() {
			CalendarNavigationButtonViewInfo res = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Text);
			res.Text = GetCurrentDateCaption();
			return res;
		}
		/// <summary>
		/// Twenty units scaled by ViewInfo. CalcContentSize adds this value twice when any arrow
		/// group is shown.
		/// </summary>
		protected virtual int ArrowHorizontalIndent { get { return ViewInfo.ScaleInteger(20); } }
		public override void CalcHitInfo(CalendarHitInfo hitInfo) {
			// A read-only header skips even the base hit test, so no part of it reports a hit.
			if(ReadOnly) return;  
			base.CalcHitInfo(hitInfo);
			// Order decides priority: the first bounds that ContainsSet accepts win, and the
			// search stops there.
			if(hitInfo.ContainsSet(TodayButton.Bounds, CalendarHitInfoType.CurrentDate)) {
				hitInfo.HitObject = TodayButton;
				return;
			}
			if(hitInfo.ContainsSet(CaptionButton.Bounds, CalendarHitInfoType.Caption)) {
				hitInfo.HitObject = CaptionButton;
				return;
			}
			// A month arrow is tested only when the global month flag and its own direction flag
			// both allow it.
			if(ShowMonthNavigationButtons && ShowMonthDecreaseButton && hitInfo.ContainsSet(BackwardArrow.Bounds, CalendarHitInfoType.LeftArrow)) {
				hitInfo.HitObject = BackwardArrow;
				return;
			}
			if(ShowMonthNavigationButtons && ShowMonthIncreaseButton && hitInfo.ContainsSet(ForwardArrow.Bounds, CalendarHitInfoType.RightArrow)) {
				hitInfo.HitObject = ForwardArrow;
				return;
			}
			// Year arrows are hit-tested only in the month view, because in other views the month
			// arrows already serve year navigation.
			if(ShowYearNavigationButtons && ShowYearDecreaseButton && Calendar.View == DateEditCalendarViewType.MonthInfo && hitInfo.ContainsSet(BackwardArrow2.Bounds, CalendarHitInfoType.LeftArrow2)) {
				hitInfo.HitObject = BackwardArrow2;
				return;
			}
			if(ShowYearNavigationButtons && ShowYearIncreaseButton && Calendar.View == DateEditCalendarViewType.MonthInfo && hitInfo.ContainsSet(ForwardArrow2.Bounds, CalendarHitInfoType.RightArrow2)) {
				hitInfo.HitObject = ForwardArrow2;
				return;
			}
		}
		public override void UpdateContent() {
			// Both captions are recomputed before their skins are reapplied, so each skin update
			// sees the current text.
			base.UpdateContent();
			TodayButton.Text = GetTodayCaption();
			CaptionButton.Text = GetCurrentDateCaption();
			ViewInfo.UpdateSkinNavigationButton(TodayButton);
			ViewInfo.UpdateSkinNavigationButton(CaptionButton);
		}
		public CalendarControl Calendar { get { return (CalendarControl)ViewInfo.Calendar; } }
		/// <summary>
		/// Formats the today date with the long date pattern of Calendar.DateFormat. Any failure is
		/// rethrown as a new Exception whose message is the original exception's text followed by
		/// that pattern.
		/// </summary>
		protected virtual string GetTodayCaption() {
			try {
				DateTime date = Calendar.GetTodayDate();
				return date.ToString(Calendar.DateFormat.LongDatePattern, Calendar.DateFormat);
			}
			catch(Exception e) {
				throw new Exception(e + "  " + Calendar.DateFormat.LongDatePattern);
			}
		}
		protected bool IsLocalizedDateTimeValid(DateTime dt) {
			// An inclusive range check against the calendar that belongs to DateFormat's culture.
			return dt >= Calendar.DateFormat.Calendar.MinSupportedDateTime &&
					dt <= Calendar.DateFormat.Calendar.MaxSupportedDateTime;
		}
		/// <summary>
		/// Builds the caption for the current view. With interval captions, the range runs from the
		/// first to the last visible calendar, clamped to MinValue and MaxValue; otherwise both
		/// ends are ViewInfo.DateTime. Any other view, or a date outside the culture calendar's
		/// supported range, gives an empty string.
		/// </summary>
		protected virtual string GetCurrentDateCaption() {
			if(ViewInfo.DateTime < Calendar.DateFormat.Calendar.MinSupportedDateTime) return string.Empty;
			DateTime minDate, maxDate;
			if(UseDateIntervalCaption) {
				minDate = ViewInfo.Calendars[0].CurrentDate;
				if(minDate < Calendar.MinValue) minDate = Calendar.MinValue;
				maxDate = ViewInfo.Calendars[ViewInfo.Calendars.Count - 1].CurrentDate;
				if(maxDate > Calendar.MaxValue) maxDate = Calendar.MaxValue;
			}
			else {
				minDate = ViewInfo.DateTime;
				maxDate = ViewInfo.DateTime;
			}
			if(Calendar.View == DateEditCalendarViewType.MonthInfo) {
				string minValue = minDate.ToString(Calendar.DateFormat.YearMonthPattern, Calendar.DateFormat);
				// A single month shows one year-month string; otherwise the two strings are joined
				// as "min - max".
				if(minDate == maxDate) return minValue;
				string maxValue = maxDate.ToString(Calendar.DateFormat.YearMonthPattern, Calendar.DateFormat);
				return string.Format("{0} - {1}", minValue, maxValue);
			}
			if(Calendar.View == DateEditCalendarViewType.YearInfo || Calendar.View == DateEditCalendarViewType.QuarterInfo) {
				if(!IsLocalizedDateTimeValid(ViewInfo.DateTime)) return string.Empty;
				return YearsToString(minDate, maxDate);
			}
			if(Calendar.View == DateEditCalendarViewType.YearsInfo) {
				// Rounds down and up to the decade and clamps to the calendar limits. For example,
				// 2023 gives 2020 through 2029; if MaxValue.Year is 2025, the range ends at 2025.
				int minYear = Math.Max(Calendar.MinValue.Year, Math.Max(1, minDate.Year / 10 * 10));
				int maxYear = Math.Min(Calendar.MaxValue.Year, maxDate.Year / 10 * 10 + 9);
				DateTime minValue = new DateTime(minYear, 1, 1);
				DateTime maxValue = new DateTime(maxYear, 1, 1);
				if(!IsLocalizedDateTimeValid(minValue) || !IsLocalizedDateTimeValid(maxValue)) return string.Empty;
				return YearsToString(minYear, maxYear);
			}
			if(Calendar.View == DateEditCalendarViewType.YearsGroupInfo) {
				// The century is clamped first and then extended to whole decades. For example,
				// 2023 gives 2000 through 2099; with MaxValue.Year 2050 the upper end becomes
				// 2050/10*10+9 = 2059.
				int minYear = Math.Max(Calendar.MinValue.Year, Math.Max(1, minDate.Year / 100 * 100)) / 10 * 10;
				int maxYear = Math.Min(Calendar.MaxValue.Year, maxDate.Year / 100 * 100 + 99) / 10 * 10 + 9;
				// Rounding down to the decade can turn years 1 to 9 into 0, which DateTime
				// rejects. For example, year 1 becomes 0 here and is lifted back to 1.
				minYear = Math.Max(1, minYear);
				DateTime minValue = new DateTime(minYear, 1, 1);
				DateTime maxValue = new DateTime(maxYear, 1, 1);
				if(!IsLocalizedDateTimeValid(minValue) || !IsLocalizedDateTimeValid(maxValue)) return string.Empty;
				return YearsToString(minYear, maxYear);
			}
			return string.Empty;
		}  
		protected override Size CalcBestSizeCore() {
			// The today and caption buttons are measured first. Skin elements are applied before
			// the arrows are measured, so each arrow is sized with its skin in place.
			CalcTodayCaptionSize();
			CaptionButton.CalcBestSize();
			UpdateSkinInfo();
			// Only the size changes here; each arrow keeps its current location until CalcViewInfo
			// places it.
			BackwardArrow.Bounds = new Rectangle(BackwardArrow.Bounds.Location, CalcBackwardArrowSize());
			ForwardArrow.Bounds = new Rectangle(ForwardArrow.Bounds.Location, CalcForwardArrowSize());
			BackwardArrow2.Bounds = new Rectangle(BackwardArrow2.Bounds.Location, CalcBackwardArrow2Size());
			ForwardArrow2.Bounds = new Rectangle(ForwardArrow2.Bounds.Location, CalcForwardArrow2Size());
			return CalcContentSize(CaptionButton.Bounds.Size, TodayButton.Bounds.Size, BackwardArrow.Bounds.Size, ForwardArrow.Bounds.Size, BackwardArrow2.Bounds.Size, ForwardArrow2.Bounds.Size);
		}
		protected internal virtual bool ShowTodayButton { get { return Calendar.ShowTodayButton; } }
		protected virtual void CalcTodayCaptionSize() {
			if(!ShowTodayButton) {
				// A hidden today button gets empty bounds, so it adds nothing to the header's
				// width.
				TodayButton.Bounds = Rectangle.Empty;
				return;
			}
			TodayButton.CalcBestSize();
		}
		/// <summary>
		/// Worked example: caption 100x20, today 120x18, four 16x16 arrows, both groups shown,
		/// indents of 20 and 2 left unscaled. Width is max(100,120)+32+32+40 = 224, and height is
		/// 20+2+18 = 40, which stays 40 after the maximum with 16. Only the forward arrows' heights
		/// enter the height.
		/// </summary>
		protected virtual Size CalcContentSize(Size captionSize, Size todayCaptionSize, Size backArrowSize, Size forwardArrowSize, Size backArrow2Size, Size forwardArrow2Size) {
			Size res = Size.Empty;
			res.Width = Math.Max(captionSize.Width, todayCaptionSize.Width);
			res.Height = captionSize.Height;
			if(ShowTodayButton) res.Height += CaptionVerticalIndent + todayCaptionSize.Height;
			if(ShowMonthNavigationButtons) {
				res.Width += backArrowSize.Width + forwardArrowSize.Width; 
				res.Height = Math.Max(res.Height, forwardArrowSize.Height);
			}
			if(ShowYearNavigationButtons) {
				res.Width += backArrow2Size.Width + forwardArrow2Size.Width;
				res.Height = Math.Max(res.Height, forwardArrow2Size.Height); 
			}
			if(ShowYearNavigationButtons || ShowMonthNavigationButtons) {
				res.Width += ArrowHorizontalIndent * 2;
			}
			return res;
		}
		public override void CalcViewInfo(Rectangle bounds) {
			base.CalcViewInfo(bounds);
			// The today button is placed before the caption, because the caption's top depends on
			// the today button's height. Year arrows are placed before month arrows, because the
			// month arrows are positioned from the year arrows' bounds.
			if(ShowTodayButton) TodayButton.CalcViewInfo(CalcTodayCaptionBounds());
			CaptionButton.CalcViewInfo(CalcCaptionBounds());
			UpdateSkinInfo();
			BackwardArrow2.CalcViewInfo(CalcBackwardArrow2Bounds());
			ForwardArrow2.CalcViewInfo(CalcForwardArrow2Bounds());
			BackwardArrow.CalcViewInfo(CalcBackwardArrowBounds());
			ForwardArrow.CalcViewInfo(CalcForwardArrowBounds());
			CheckArrowButtonsVisibility(); 
		}
		protected virtual void CheckArrowButtonsVisibility() {
			// Without auto-show or without calendars, the flags keep whatever values they already
			// had.
			if(ViewInfo == null || !ViewInfo.AutoShowScrollButtons || ViewInfo.Calendars == null || ViewInfo.Calendars.Count == 0) return;
			ShowMonthDecreaseButton = ShouldShowMonthNavigationButton(true);
			ShowMonthIncreaseButton = ShouldShowMonthNavigationButton(false);
			ShowYearDecreaseButton = ShouldShowYearNavigationButton(true);
			ShowYearIncreaseButton = ShouldShowYearNavigationButton(false);
		}
		protected bool IsRightToLeft { get { return WindowsFormsSettings.GetIsRightToLeft(Calendar); } }
		/// <summary>
		/// Maps a screen side to a direction. In a right-to-left layout the left arrow moves
		/// forward in time, so it checks the increase rule.
		/// </summary>
		bool ShouldShowMonthNavigationButton(bool isLeftButton) {
			if(isLeftButton) {
				if(!IsRightToLeft)
					return ShouldShowMonthDecreaseButton();
				return ShouldShowMonthIncreaseButton();
			}
			if(!IsRightToLeft)
				return ShouldShowMonthIncreaseButton();
			return ShouldShowMonthDecreaseButton();
		}
		bool ShouldShowYearNavigationButton(bool isLeftButton) {
			if(isLeftButton) {
				if(!IsRightToLeft)
					return ShouldShowYearDecreaseButton();
				return ShouldShowYearIncreaseButton();
			}
			if(!IsRightToLeft)
				return ShouldShowYearIncreaseButton();
			return ShouldShowYearDecreaseButton();
		}
		protected virtual bool ShouldShowYearIncreaseButton() {
			// Compares years only; months inside the boundary year do not matter.
			return ViewInfo.Calendars[ViewInfo.Calendars.Count - 1].CurrentDate.Year < Calendar.MaxValue.Year;
		}
		protected virtual bool ShouldShowYearDecreaseButton() {
			return ViewInfo.Calendars[0].CurrentDate.Year > Calendar.MinValue.Year;
		}
		protected virtual bool ShouldShowMonthIncreaseButton() {
			DateTime lastCalendarRect = ViewInfo.Calendars[ViewInfo.Calendars.Count - 1].CurrentDate;
			// The last visible month is taken up to its final second. For March 2024 that is
			// 2024-03-31 23:59:59, and if MaxValue equals that moment, the increase button is
			// hidden.
			DateTime lastCalendarRectMax = new DateTime(lastCalendarRect.Year, lastCalendarRect.Month, DateTime.DaysInMonth(lastCalendarRect.Year, lastCalendarRect.Month), 23, 59, 59);
			return lastCalendarRectMax < Calendar.MaxValue;
		}
		protected virtual bool ShouldShowMonthDecreaseButton() {
			DateTime firstCalendarRect = ViewInfo.Calendars[0].CurrentDate;
			// The first visible month starts at midnight on day 1, and the button shows only while
			// that moment is strictly later than MinValue.
			DateTime firstCalendarRectMin = new DateTime(firstCalendarRect.Year, firstCalendarRect.Month, 1, 0, 0, 0);
			return firstCalendarRectMin > Calendar.MinValue;
		}
		protected override void UpdateSkinInfo() {
			BackwardArrow.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			ForwardArrow.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			// All four arrows share one skin element. The forward arrows are flipped horizontally
			// so the same image points the other way.
			ForwardArrow.SkinElementRotateFlip = System.Drawing.RotateFlipType.RotateNoneFlipX;
			BackwardArrow2.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			ForwardArrow2.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			ForwardArrow2.SkinElementRotateFlip = System.Drawing.RotateFlipType.RotateNoneFlipX;
		}
		protected virtual int CaptionVerticalIndent { get { return ViewInfo.ScaleInteger(2); } }
		protected virtual Rectangle CalcForwardArrow2Bounds() {
			if(!ShowYearNavigationButtons) return Rectangle.Empty;
			// The arrow sits at the right edge of the content and is vertically centred on the
			// caption. For example, a caption at Y 30 with height 20 and an arrow of height 16
			// gives a top of 32.
			return new Rectangle(ContentBounds.Right - ForwardArrow2.Bounds.Width, CaptionButton.Bounds.Y + (CaptionButton.Bounds.Height - ForwardArrow2.Bounds.Height) / 2,
				ForwardArrow2.Bounds.Width, ForwardArrow2.Bounds.Height);
		}
		protected virtual Rectangle CalcBackwardArrow2Bounds() {
			if(!ShowYearNavigationButtons) return Rectangle.Empty;
			return new Rectangle(ContentBounds.X, CaptionButton.Bounds.Y + (CaptionButton.Bounds.Height - BackwardArrow2.Bounds.Height) / 2
				, BackwardArrow2.Bounds.Width, BackwardArrow2.Bounds.Height);
		}
		/// <summary>
		/// Year arrows appear only when the setting is explicitly True. Month arrows appear unless
		/// it is explicitly False, so Default shows month arrows but hides year arrows.
		/// </summary>
		protected internal override bool ShowYearNavigationButtons { get { return Calendar.ShowYearNavigationButtons == DevExpress.Utils.DefaultBoolean.True; } }
		protected internal override bool ShowMonthNavigationButtons { get { return Calendar.ShowMonthNavigationButtons != DevExpress.Utils.DefaultBoolean.False; } }
		protected internal override CalendarNavigationButtonViewInfo GetMonthDecreaseButton() {
			// Outside the month view there is no month decrease button, so callers must handle
			// null.
			if(Calendar.View != DateEditCalendarViewType.MonthInfo) return null;
			return BackwardArrow;
		}
		protected internal override CalendarNavigationButtonViewInfo GetMonthIncreaseButton() {
			if(Calendar.View != DateEditCalendarViewType.MonthInfo) return null;
			return ForwardArrow;
		}
		protected internal override CalendarNavigationButtonViewInfo GetYearDecreaseButton() {
			if(Calendar.View != DateEditCalendarViewType.MonthInfo) return BackwardArrow;
			return BackwardArrow2;
		}
		protected internal override CalendarNavigationButtonViewInfo GetYearIncreaseButton() {
			if(Calendar.View != DateEditCalendarViewType.MonthInfo) return ForwardArrow;
			return ForwardArrow2;
		}
		protected virtual Rectangle CalcForwardArrowBounds() {
			if(!ShowMonthNavigationButtons) return Rectangle.Empty;
			// When year arrows are shown, the month arrow sits just inside the year arrow. This
			// relies on ForwardArrow2 having been placed first.
			int forwardArrowLeft = ShowYearNavigationButtons ? ForwardArrow2.Bounds.X - ForwardArrow.Bounds.Width : ContentBounds.Right - ForwardArrow.Bounds.Width;
			return new Rectangle(forwardArrowLeft, CaptionButton.Bounds.Y + (CaptionButton.Bounds.Height - ForwardArrow.Bounds.Height) / 2, ForwardArrow.Bounds.Width, ForwardArrow.Bounds.Height);
		}
		protected virtual Rectangle CalcBackwardArrowBounds() {
			if(!ShowMonthNavigationButtons) return Rectangle.Empty;
			int backwardArrowLeft = ShowYearNavigationButtons ? BackwardArrow2.Bounds.Right : ContentBounds.X;
			return new Rectangle(backwardArrowLeft, CaptionButton.Bounds.Y + (CaptionButton.Bounds.Height - BackwardArrow.Bounds.Height) / 2, BackwardArrow.Bounds.Width, BackwardArrow.Bounds.Height);
		}
		protected virtual Rectangle CalcCaptionBounds() {
			// Centred horizontally, and placed below the today button plus the vertical indent
			// when that button is shown.
			int captionTop = ShowTodayButton ? ContentBounds.Y + TodayButton.Bounds.Height + CaptionVerticalIndent : ContentBounds.Y;
			return new Rectangle(ContentBounds.X + (ContentBounds.Width - CaptionButton.Bounds.Width) / 2, captionTop, CaptionButton.Bounds.Width, CaptionButton.Bounds.Height);
		}
		protected virtual Rectangle CalcTodayCaptionBounds() {
			if(!ShowTodayButton) return Rectangle.Empty;
			return new Rectangle(ContentBounds.X + (ContentBounds.Width - TodayButton.Bounds.Width) / 2, ContentBounds.Y, TodayButton.Bounds.Width, TodayButton.Bounds.Height);
		}
		protected virtual Size CalcForwardArrowSize() { return ForwardArrow.CalcBestSize(); }
		protected virtual Size CalcBackwardArrowSize() { return BackwardArrow.CalcBestSize(); }
		protected virtual Size CalcBackwardArrow2Size() { return BackwardArrow2.CalcBestSize(); }
		protected virtual Size CalcForwardArrow2Size() { return ForwardArrow2.CalcBestSize(); }
		/// <summary>
		/// The measured text size is rounded up to whole pixels, so a width of 10.2 gives 11.
		/// </summary>
		protected virtual Size CalcCaptionTextSize() { return SizeFHelper.ToSizeCeiling(ViewInfo.PaintStyle.HeaderAppearance.CalcTextSize(ViewInfo.GInfo.Cache, CaptionButton.Text, 0)); }
		protected virtual Size CalcTodayCaptionTextSize() { return SizeFHelper.ToSizeCeiling(ViewInfo.PaintStyle.HeaderAppearance.CalcTextSize(ViewInfo.GInfo.Cache, TodayButton.Text, 0)); }
	}
	/// <summary>
	/// The footer always reports empty size and bounds and false for ShowTodayButton, so the today
	/// button appears only in the Vista header.
	/// </summary>
	public class VistaCalendarFooterViewInfo : CalendarFooterViewInfo {
		public VistaCalendarFooterViewInfo(CalendarViewInfoBase viewInfo)
			: base(viewInfo) {
		}
		protected override Size CalcTodayButtonSize() {
			return Size.Empty;
		}
		protected override Rectangle CalcTodayButtonBounds() {
			return Rectangle.Empty;
		}
		public override bool ShowTodayButton { get { return false; } }
	}
}
