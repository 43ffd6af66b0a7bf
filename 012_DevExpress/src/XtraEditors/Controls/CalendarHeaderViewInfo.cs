/*
 * Lays out, hit-tests and captions a calendar header that shows a month caption and a year
 * caption, each between a decrease and an increase navigation button. Sizing goes through
 * CalcBestSizeCore, which measures the captions and buttons and adds them up into a content width.
 * CalcViewInfo then places the month group from the left edge of the content and the year group
 * from the right edge, shrinking the captions first when the header is narrower than its best
 * size. The four buttons are created on first access and subscribe their Click events to the
 * calendar's handler at that moment, and Clear detaches them. CalcHitInfo tests buttons before
 * captions, so a point over a button is never reported as a caption hit.
 */
namespace DevExpress.XtraEditors.Controls {
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Windows.Forms;
	using DevExpress.Utils;
	using DevExpress.Skins;
	using DevExpress.Utils.Paint;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.ViewInfo;
	using DevExpress.Utils.Design;
	using DevExpress.XtraEditors.Calendar;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.LookAndFeel;
	using DevExpress.XtraEditors.Repository;
	using Point = System.Drawing.Point;
	using Rectangle = System.Drawing.Rectangle;
	using Size = System.Drawing.Size;

	public class CalendarHeaderViewInfo : CalendarHeaderViewInfoBase {
		/// <summary>
		/// Backing fields for the navigation buttons; each stays null until its property is first
		/// read.
		/// </summary>
		CalendarNavigationButtonViewInfo monthDecreaseButton;
		CalendarNavigationButtonViewInfo monthIncreaseButton;
		CalendarNavigationButtonViewInfo yearDecreaseButton;
		CalendarNavigationButtonViewInfo yearIncreaseButton;
		/// <summary>
		/// All four per-button flags start as true; derived headers may turn some off in their own
		/// constructors.
		/// </summary>
		public CalendarHeaderViewInfo(CalendarViewInfoBase viewInfo) : base(viewInfo) {
			this.ShowMonthIncreaseButton = true;
			this.ShowMonthDecreaseButton = true;
			this.ShowYearIncreaseButton = true;
			this.ShowYearDecreaseButton = true;
		}
		public string MonthCaption { get; private set; }
		public string YearCaption { get; private set; }
		/// <summary>
		/// Unlike the other measurements, the setter is protected so derived headers can store
		/// their own month text size.
		/// </summary>
		public Size MonthTextSize { get; protected set; }
		public Size YearTextSize { get; private set; }
		/// <summary>
		/// The Size part is set while computing the best size and the Location later in
		/// CalcViewInfo, so layout methods read the width left by the earlier pass.
		/// </summary>
		public Rectangle MonthCaptionBounds { get; protected set; }
		public Rectangle YearCaptionBounds { get; private set; }
		/// <summary>
		/// Equals the caption bounds shrunk by CaptionPadding; see CalcMonthCaptionContentBounds.
		/// </summary>
		public Rectangle MonthCaptionContentBounds { get; private set; }
		public Rectangle YearCaptionContentBounds { get; private set; }
		/// <summary>
		/// Pressed is checked before hover, so a caption that is both pressed and hovered gets the
		/// pressed appearance.
		/// </summary>
		public AppearanceObject MonthCaptionAppearance {
			get {
				if(ViewInfo.PressedInfo.HitTest == CalendarHitInfoType.EditMonth)
					return ViewInfo.PaintStyle.PressedHeaderAppearance;
				if(ViewInfo.HoverInfo.HitTest == CalendarHitInfoType.EditMonth)
					return ViewInfo.PaintStyle.HighlightHeaderAppearance;
				return ViewInfo.PaintStyle.HeaderAppearance;
			}
		}
		public AppearanceObject YearCaptionAppearance {
			get {
				if(ViewInfo.PressedInfo.HitTest == CalendarHitInfoType.EditYear)
					return ViewInfo.PaintStyle.PressedHeaderAppearance;
				if(ViewInfo.HoverInfo.HitTest == CalendarHitInfoType.EditYear)
					return ViewInfo.PaintStyle.HighlightHeaderAppearance;
				return ViewInfo.PaintStyle.HeaderAppearance;
			}
		}
		/// <summary>
		/// Returns true only when the hit object is one of the four buttons, after calling
		/// CheckButtonState with that button's hit type; any other object, the header itself
		/// included, returns false and is left to the caller.
		/// </summary>
		protected internal override bool UpdateVisualInfo(CalendarHitInfo info) {
			if(info.HitObject == MonthDecreaseButton) {
				CheckButtonState(CalendarHitInfoType.DecMonth, MonthDecreaseButton);
			}
			else if(info.HitObject == MonthIncreaseButton) {
				CheckButtonState(CalendarHitInfoType.IncMonth, MonthIncreaseButton);
			}
			else if(info.HitObject == YearDecreaseButton) {
				CheckButtonState(CalendarHitInfoType.DecYear, YearDecreaseButton);
			}
			else if(info.HitObject == YearIncreaseButton) {
				CheckButtonState(CalendarHitInfoType.IncYear, YearIncreaseButton);
			}
			else return false;
			return true;
		}
		/// <summary>
		/// Both are plain casts, so an InvalidCastException follows if Calendar is not a
		/// CalendarControl; the button getters read Handler, so creating a button depends on these
		/// casts.
		/// </summary>
		protected CalendarControl DateEditCalendar { get { return (CalendarControl)Calendar; } }
		protected CalendarControlHandler Handler { get { return (CalendarControlHandler)DateEditCalendar.Handler; } }
		/// <summary>
		/// Reading each button property creates any button that does not exist yet (which
		/// subscribes it) just before unsubscribing, so every button ends up detached from the
		/// handler.
		/// </summary>
		protected internal override void Clear() {
			base.Clear();
			MonthDecreaseButton.Click -= Handler.OnMonthDecreaseButtonClick;
			MonthIncreaseButton.Click -= Handler.OnMonthIncreaseButtonClick;
			YearDecreaseButton.Click -= Handler.OnYearDecreaseButtonClick;
			YearIncreaseButton.Click -= Handler.OnYearIncreaseButtonClick;
		}
		/// <summary>
		/// The month and year decrease buttons both use the Left predefine, and both increase
		/// buttons use Right.
		/// </summary>
		public CalendarNavigationButtonViewInfo MonthDecreaseButton {
			get {
				if(monthDecreaseButton == null) {
					monthDecreaseButton = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Left);
					monthDecreaseButton.Click += Handler.OnMonthDecreaseButtonClick;
				}
				return monthDecreaseButton;
			}
		}
		public CalendarNavigationButtonViewInfo MonthIncreaseButton {
			get {
				if(monthIncreaseButton == null) {
					monthIncreaseButton = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Right);
					monthIncreaseButton.Click += Handler.OnMonthIncreaseButtonClick;
				}
				return monthIncreaseButton;
			}
		}
		public CalendarNavigationButtonViewInfo YearDecreaseButton {
			get {
				if(yearDecreaseButton == null) {
					yearDecreaseButton = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Left);
					yearDecreaseButton.Click += Handler.OnYearDecreaseButtonClick;
				}
				return yearDecreaseButton;
			}
		}
		public CalendarNavigationButtonViewInfo YearIncreaseButton {
			get {
				if(yearIncreaseButton == null) {
					yearIncreaseButton = ViewInfo.CreateNavigationButton(this, CalendarNavigationButtonPredefines.Right);
					yearIncreaseButton.Click += Handler.OnYearIncreaseButtonClick;
				}
				return yearIncreaseButton;
			}
		}
		/// <summary>
		/// These per-button flags are combined with ShowMonthNavigationButtons and
		/// ShowYearNavigationButtons when hit testing, and they alone decide which buttons are
		/// measured and skinned.
		/// </summary>
		protected internal virtual bool ShowMonthIncreaseButton { get; set; }
		protected internal virtual bool ShowMonthDecreaseButton { get; set; }
		protected internal virtual bool ShowYearIncreaseButton { get; set; }
		protected internal virtual bool ShowYearDecreaseButton { get; set; }
		/// <summary>
		/// A read-only header returns before setting Header, so it reports no hit at all. The tests
		/// run in a fixed order: month decrease, month increase, year decrease, year increase,
		/// month caption, year caption. The first match wins.
		/// </summary>
		public override void CalcHitInfo(CalendarHitInfo hitInfo) {
			if(ReadOnly) return;
			hitInfo.Header = this;
			if(ShowMonthNavigationButtons && ShowMonthDecreaseButton && hitInfo.ContainsSet(MonthDecreaseButton.Bounds, CalendarHitInfoType.DecMonth)) {
				hitInfo.HitObject = MonthDecreaseButton;
				return;
			}
			if(ShowMonthNavigationButtons && ShowMonthIncreaseButton && hitInfo.ContainsSet(MonthIncreaseButton.Bounds, CalendarHitInfoType.IncMonth)) {
				hitInfo.HitObject = MonthIncreaseButton;
				return;
			}
			if(ShowYearNavigationButtons && ShowYearDecreaseButton && hitInfo.ContainsSet(YearDecreaseButton.Bounds, CalendarHitInfoType.DecYear)) {
				hitInfo.HitObject = YearDecreaseButton;
				return;
			}
			if(ShowYearNavigationButtons && ShowYearIncreaseButton && hitInfo.ContainsSet(YearIncreaseButton.Bounds, CalendarHitInfoType.IncYear)) {
				hitInfo.HitObject = YearIncreaseButton;
				return;
			}
			// Only the month caption makes the header itself the hit object; the final
			// year-caption test leaves HitObject unchanged.
			if(hitInfo.ContainsSet(MonthCaptionBounds, CalendarHitInfoType.EditMonth)) {
				hitInfo.HitObject = this;
				return;
			}
			hitInfo.ContainsSet(YearCaptionBounds, CalendarHitInfoType.EditYear);
		}
		/// <summary>
		/// When ShowYearCaption is false the year caption is not refreshed and keeps its previous
		/// value, which is null until first set.
		/// </summary>
		public override void UpdateContent() {
			MonthCaption = GetMonthCaption();
			if(ShowYearCaption)
				YearCaption = GetYearCaption();
		}
		public virtual bool ShowYearCaption { get { return true; } }
		protected virtual DateTime DateTime { get { return ViewInfo.DateTime; } }
		/// <summary>
		/// Supplies the date whose month is named in the caption; here it is the view's DateTime.
		/// </summary>
		protected virtual DateTime GetSelectedMonthDateTime() {
			return DateTime;
		}
		protected virtual string GetYearCaption() {
			// "yyyy" gives the year as at least four digits, padded with zeros, using the
			// calendar's DateFormat provider.
			return DateTime.ToString("yyyy", ViewInfo.Calendar.DateFormat);
		}
		protected virtual string GetMonthCaption() {
			DateTime dateWithMonth = GetSelectedMonthDateTime();
			// "MMMM" gives the full month name from the calendar's format provider, and
			// GetTextCase then applies the CaseMonthNames setting to it.
			return ViewInfo.GetTextCase(dateWithMonth.ToString("MMMM", ViewInfo.Calendar.DateFormat), Calendar.CaseMonthNames);
		}
		protected internal override bool ShowMonthNavigationButtons {
			get {
				// Only an explicit DefaultBoolean.False hides the buttons; True and Default both
				// show them.
				return Calendar.ShowMonthNavigationButtons != DefaultBoolean.False;
			}
		}
		protected internal override bool ShowYearNavigationButtons {
			get {
				return Calendar.ShowYearNavigationButtons != DefaultBoolean.False;
			}
		}
		protected internal override CalendarNavigationButtonViewInfo GetMonthDecreaseButton() {
			return MonthDecreaseButton;
		}
		protected internal override CalendarNavigationButtonViewInfo GetMonthIncreaseButton() {
			return MonthIncreaseButton;
		}
		protected internal override CalendarNavigationButtonViewInfo GetYearDecreaseButton() {
			return YearDecreaseButton;
		}
		protected internal override CalendarNavigationButtonViewInfo GetYearIncreaseButton() {
			return YearIncreaseButton;
		}
		protected virtual Size CalcMonthTextSize() {
			return ViewInfo.MonthTextSize;
		}
		/// <summary>
		/// The captions get their sizes from the measured text before anything else. Skin elements
		/// are assigned before the buttons are measured. Every button is first reset to
		/// NavigationButtonSize, and only the shown ones then call CalcBestSize.
		/// </summary>
		protected override Size CalcBestSizeCore() {
			MonthTextSize = CalcMonthTextSize();
			YearTextSize = ViewInfo.YearTextSize;
			MonthCaptionBounds = new Rectangle(MonthCaptionBounds.Location, CalcCaptionSize(MonthTextSize));
			YearCaptionBounds = new Rectangle(YearCaptionBounds.Location, CalcCaptionSize(YearTextSize));
			UpdateSkinInfo();
			MonthIncreaseButton.Bounds = new Rectangle(MonthIncreaseButton.Bounds.Location, ViewInfo.NavigationButtonSize);
			MonthDecreaseButton.Bounds = new Rectangle(MonthDecreaseButton.Bounds.Location, ViewInfo.NavigationButtonSize);
			YearIncreaseButton.Bounds = new Rectangle(YearIncreaseButton.Bounds.Location, ViewInfo.NavigationButtonSize);
			YearDecreaseButton.Bounds = new Rectangle(YearDecreaseButton.Bounds.Location, ViewInfo.NavigationButtonSize);
			if(this.ShowMonthIncreaseButton) MonthIncreaseButton.CalcBestSize();
			if(this.ShowMonthDecreaseButton) MonthDecreaseButton.CalcBestSize();
			if(this.ShowYearIncreaseButton) YearIncreaseButton.CalcBestSize();
			if(this.ShowYearDecreaseButton) YearDecreaseButton.CalcBestSize();
			// All four button slots use MonthIncreaseButton's size. Example: month caption 80
			// wide, year caption 50, buttons 20, both indents 0, CaptionIndent 10 gives 80+40 +
			// 50+40 + 10 = 220.
			Size contentSize = CalcContentBestSize(MonthCaptionBounds.Size, YearCaptionBounds.Size, MonthIncreaseButton.Bounds.Size);
			return CalcSizeFromContentSize(contentSize);
		}
		protected virtual void InitializeMonthIncreaseSkinElement() {
			MonthIncreaseButton.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			MonthIncreaseButton.SkinElementRotateFlip = RotateFlipType.RotateNoneFlipX;
		}
		protected virtual void InitializeMonthDecreaseSkinElement() {
			MonthDecreaseButton.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
		}
		/// <summary>
		/// Under a skin, every shown button gets the shared navigation-button element. The increase
		/// buttons are flipped horizontally so the same arrow image points the other way. Under
		/// other styles the shown buttons lose their skin element. Hidden buttons are left
		/// untouched.
		/// </summary>
		protected virtual void UpdateSkinInfo() {
			if(ViewInfo.LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.Skin) {
				if(this.ShowMonthIncreaseButton) InitializeMonthIncreaseSkinElement();
				if(this.ShowMonthDecreaseButton) InitializeMonthDecreaseSkinElement();
				if(this.ShowYearIncreaseButton) {
					YearIncreaseButton.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
					YearIncreaseButton.SkinElementRotateFlip = RotateFlipType.RotateNoneFlipX;
				}
				if(this.ShowYearDecreaseButton)
					YearDecreaseButton.SkinElement = EditorsSkins.GetSkin(ViewInfo.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinCalendarNavigationButton];
			}
			else {
				if(this.ShowMonthIncreaseButton) MonthIncreaseButton.SkinElement = null;
				if(this.ShowMonthDecreaseButton) MonthDecreaseButton.SkinElement = null;
				if(this.ShowYearDecreaseButton) YearDecreaseButton.SkinElement = null;
				if(this.ShowYearIncreaseButton) YearIncreaseButton.SkinElement = null;
			}
		}
		/// <summary>
		/// UpdateItemsSize runs before any positioning so that every position uses the shrunk
		/// caption widths. The month increase button is placed using the month caption width, which
		/// is final by then. The year buttons are placed only when ShowYearNavigationButtons is
		/// true, and the year caption only when ShowYearCaption is true.
		/// </summary>
		public override void CalcViewInfo(Rectangle bounds) {
			base.CalcViewInfo(bounds);
			UpdateItemsSize();
			MonthDecreaseButton.CalcViewInfo(CalcMonthDecreaseButtonBounds());
			MonthIncreaseButton.CalcViewInfo(CalcMonthIncreaseButtonBounds());
			MonthCaptionBounds = CalcMonthCaptionBounds();
			MonthCaptionContentBounds = CalcMonthCaptionContentBounds(MonthCaptionBounds);
			if(ShowYearNavigationButtons) {
				YearDecreaseButton.CalcViewInfo(CalcYearDecreaseButtonBounds());
				YearIncreaseButton.CalcViewInfo(CalcYearIncreaseButtonBounds());
			}
			if(ShowYearCaption) {
				YearCaptionBounds = CalcYearCaptionBounds();
				YearCaptionContentBounds = CalcYearCaptionContentBounds(YearCaptionBounds);
			}
		}
		/// <summary>
		/// Moves the origin by the left and top padding and reduces the size by the padding's Width
		/// and Height. Example: bounds (10,5,100,24) with Left 5, Top 2, Width 10, Height 4 become
		/// (15,7,90,20).
		/// </summary>
		protected virtual Rectangle CalcYearCaptionContentBounds(Rectangle bounds) {
			SkinPaddingEdges padding = CaptionPadding;
			bounds.X += padding.Left;
			bounds.Y += padding.Top;
			bounds.Width -= padding.Width;
			bounds.Height -= padding.Height;
			return bounds;
		}
		/// <summary>
		/// Same padding arithmetic as for the year caption, kept separate so each can be overridden
		/// on its own.
		/// </summary>
		protected virtual Rectangle CalcMonthCaptionContentBounds(Rectangle bounds) {
			SkinPaddingEdges padding = CaptionPadding;
			bounds.X += padding.Left;
			bounds.Y += padding.Top;
			bounds.Width -= padding.Width;
			bounds.Height -= padding.Height;
			return bounds;
		}
		/// <summary>
		/// Nothing changes when the header is wider than its best size. Otherwise delta is the
		/// width the layout needs beyond the content width, split evenly between the captions.
		/// Example: buttons 20, indents 0, captions 80 and 50, content 140 gives 80+80+50-140 = 70,
		/// so the month caption becomes 45 and the year caption 15. The new rectangles sit at
		/// (0,0); CalcViewInfo moves them into place afterwards. Without a year caption, only the
		/// month caption shrinks, and only by half of delta.
		/// </summary>
		protected virtual void UpdateItemsSize() {
			if(Bounds.Width > Size.Width) return;
			int delta = YearIncreaseButton.Bounds.Width * 4 +
				RealButtonToCaptionIndent * 4 + ButtonIndent +
				MonthCaptionBounds.Width + YearCaptionBounds.Width - ContentBounds.Width;
			if(delta <= 0) return;
			MonthCaptionBounds = new Rectangle(0, 0, MonthCaptionBounds.Width - delta / 2, MonthCaptionBounds.Height);
			if(ShowYearCaption)
				YearCaptionBounds = new Rectangle(0, 0, YearCaptionBounds.Width - delta / 2, YearCaptionBounds.Height);
		}
		/// <summary>
		/// The year group is laid out from the right content edge as decrease, gap, caption, gap,
		/// increase, each part centered vertically.
		/// </summary>
		protected virtual Rectangle CalcYearCaptionBounds() {
			return new Rectangle(ContentBounds.Right - YearIncreaseButton.Bounds.Width - RealButtonToCaptionIndent - YearCaptionBounds.Width,
				ContentBounds.Y + (ContentBounds.Height - YearCaptionBounds.Height) / 2,
				YearCaptionBounds.Width, YearCaptionBounds.Height);
		}
		protected virtual Rectangle CalcYearIncreaseButtonBounds() {
			return new Rectangle(ContentBounds.Right - YearIncreaseButton.Bounds.Width,
				ContentBounds.Y + (ContentBounds.Height - YearIncreaseButton.Bounds.Height) / 2,
				YearIncreaseButton.Bounds.Width, YearIncreaseButton.Bounds.Height);
		}
		protected virtual Rectangle CalcYearDecreaseButtonBounds() {
			// Counts the decrease button's width twice, once for each year button. Example: Right
			// 300, buttons 20, indent 4, caption 50 puts the decrease button at 202, the caption
			// at 226 and the increase button at 280.
			return new Rectangle(ContentBounds.Right - YearDecreaseButton.Bounds.Width - RealButtonToCaptionIndent * 2 - YearCaptionBounds.Width - YearDecreaseButton.Bounds.Width,
				ContentBounds.Y + (ContentBounds.Height - YearDecreaseButton.Bounds.Height) / 2,
				YearDecreaseButton.Bounds.Width, YearDecreaseButton.Bounds.Height);
		}
		/// <summary>
		/// Read again on every access from the current bounds. When the header is narrower than its
		/// best size, the room left after four buttons, both captions and ButtonIndent is shared
		/// across four gaps, never below 0. Example: content 240, buttons 20, captions 80 and 50,
		/// ButtonIndent 10 gives (240-80-130-10)/4 = 5. Otherwise it returns the fixed
		/// ButtonToCaptionIndent.
		/// </summary>
		protected virtual int RealButtonToCaptionIndent {
			get {
				if(Bounds.Width < Size.Width)
					return Math.Max(0, (ContentBounds.Width - MonthDecreaseButton.Bounds.Width * 4 - MonthCaptionBounds.Width - YearCaptionBounds.Width - ButtonIndent) / 4);
				return ButtonToCaptionIndent;
			}
		}
		/// <summary>
		/// The month group is laid out from the left content edge as decrease, gap, caption, gap,
		/// increase, each part centered vertically.
		/// </summary>
		protected virtual Rectangle CalcMonthCaptionBounds() {
			return new Rectangle(ContentBounds.X + MonthDecreaseButton.Bounds.Width + RealButtonToCaptionIndent,
				ContentBounds.Y + (ContentBounds.Height - MonthCaptionBounds.Height) / 2,
				MonthCaptionBounds.Width, MonthCaptionBounds.Height);
		}
		protected virtual Rectangle CalcMonthIncreaseButtonBounds() {
			return new Rectangle(ContentBounds.X + MonthDecreaseButton.Bounds.Width + RealButtonToCaptionIndent * 2 + MonthCaptionBounds.Width,
				ContentBounds.Y + (ContentBounds.Height - MonthIncreaseButton.Bounds.Height) / 2,
				MonthIncreaseButton.Bounds.Width, MonthIncreaseButton.Bounds.Height);
		}
		protected virtual Rectangle CalcMonthDecreaseButtonBounds() {
			return new Rectangle(ContentBounds.X,
				ContentBounds.Y + (ContentBounds.Height - MonthDecreaseButton.Bounds.Height) / 2,
				MonthDecreaseButton.Bounds.Width, MonthDecreaseButton.Bounds.Height);
		}
		/// <summary>
		/// ButtonToCaptionIndent is 0 here. CaptionIndent is 10, scaled, and CalcContentBestSize
		/// adds it once as the space between the month and year groups.
		/// </summary>
		protected virtual int ButtonToCaptionIndent { get { return 0; } }
		protected virtual int CaptionIndent { get { return ViewInfo.ScaleInteger(10); } }
		protected virtual Size CalcContentBestSize(Size monthCaptionSize, Size yearCaptionSize, Size buttonSize) {
			Size res = Size.Empty;
			res.Width = monthCaptionSize.Width +
				buttonSize.Width * 2 + ButtonToCaptionIndent * 2;
			res.Width += yearCaptionSize.Width +
				buttonSize.Width * 2 + ButtonToCaptionIndent * 2;
			res.Width += CaptionIndent;
			res.Height = Math.Max(monthCaptionSize.Height, Math.Max(yearCaptionSize.Height, buttonSize.Height));
			return res;
		}
		/// <summary>
		/// Gives the button's own best size, without the NavigationButtonSize reset used in
		/// CalcBestSizeCore.
		/// </summary>
		protected virtual Size CalcNavigationButtonSize(CalendarNavigationButtonViewInfo button) {
			return button.CalcBestSize();
		}
	}
}
