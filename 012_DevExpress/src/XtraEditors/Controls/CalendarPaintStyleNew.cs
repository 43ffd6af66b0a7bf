/*
 * Supplies calendar paint styles that adjust the appearances a CalendarPaintStyle would otherwise
 * use. ClassicNewPaintStyle gives arrows the back colors of pressed and highlighted day cells and
 * swaps in its own header painter. FluentPaintStyle builds on it with Fluent header, navigation
 * and cell painters, 12-point regular fonts and near-aligned header text. It also gives a uniform
 * state scheme for every cell kind (ordinary, special, holiday, inactive, today). Each state
 * starts from the base default, clears the back color, keeps the kind's normal fore color and sets
 * only a border color.
 */
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors;
using DevExpress.Utils;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Controls {
	/// <summary>
	/// Fluent look expressed as overrides: cell states are shown by a border, not by a fill.
	/// </summary>
	public class FluentPaintStyle : ClassicNewPaintStyle {
		public FluentPaintStyle(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
		/// <summary>
		/// Each read creates a new painter instance, so callers that need one painter across a
		/// paint pass should hold the returned object.
		/// </summary>
		protected internal override CalendarHeaderObjectPainter HeaderPainter {
			get {
				return new FluentCalendarHeaderObjectPainter();
			}
		}
		protected internal override ObjectPainter NavigationButtonPainter {
			get {
				return new FluentNavigationButtonPainter();
			}
		}
		
		/// <summary>
		/// Keeps the base arrow color's RGB but sets alpha to 128 of 255, roughly half opacity; for
		/// example opaque black becomes (128, 0, 0, 0). The change is made on the object the base
		/// property returned.
		/// </summary>
		public override AppearanceObject ArrowAppearance {
			get {
				AppearanceObject res = base.ArrowAppearance;
				res.ForeColor = Color.FromArgb(128, res.ForeColor);
				return res;
			}
		}
		protected override HorzAlignment HeaderTextAlignment {
			get {
				return HorzAlignment.Near;
			}
		}
		/// <summary>
		/// Each call creates a new Font that reuses only the family of the base font, at 12 points
		/// (the Font constructor's default unit) and regular style.
		/// </summary>
		protected override Font CreateHeaderFont() {
			return new Font(base.CreateHeaderFont().FontFamily, 12, FontStyle.Regular);
		}
		protected override Font CreateDayCellFont() {
			return new Font(base.CreateDayCellFont().FontFamily, 12, FontStyle.Regular);
		}
		protected override Font CreateCalendarHeaderFont() {
			// Takes its family from the base header font, not from the base calendar-header font.
			return new Font(base.CreateHeaderFont().FontFamily, 12, FontStyle.Regular);
		}
		protected internal override DevExpress.XtraEditors.Calendar.CalendarCellPainter DayCellPainter {
			get { return new FluentCalendarCellPainter(); }
		}

		/// <summary>
		/// Hovered buttons get an opaque light-gray border of RGB 230,230,230. Pressed buttons
		/// below use a darker 204,204,204, so press reads as a step beyond hover.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightButtonAppearanceDefault {
			get {
				AppearanceDefault res = base.HighlightButtonAppearanceDefault;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault PressedButtonAppearanceDefault {
			get {
				AppearanceDefault res = base.PressedButtonAppearanceDefault;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}

		/// <summary>
		/// Hover on an ordinary day: Color.Empty back color leaves no fill, the fore color is
		/// copied from the normal day-cell default so text does not change on hover, and only the
		/// 230-gray border marks the state.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightDayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.HighlightDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		/// <summary>
		/// Pressed ordinary day: same as hover but with the darker 204-gray border.
		/// </summary>
		protected internal override AppearanceDefault PressedDayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.PressedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}
		/// <summary>
		/// Selected day: opaque blue border RGB 0,120,215 with the normal fore color, so the
		/// selection is a ring, not a filled cell.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault SelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.SelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
		/// <summary>
		/// Hovering a selected day uses the same blue at alpha 120 of 255, a lighter ring than the
		/// plain selected state.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightSelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.HighlightSelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(120, 0, 120, 215);
				return res;
			}
		}
		/// <summary>
		/// Pressing a selected day returns to the opaque blue border.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault PressedSelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.PressedSelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}


		/// <summary>
		/// Special days follow the same five-state scheme as ordinary days but keep the special-day
		/// fore color, so their text color survives every state.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightDayCellSpecialAppearanceDefault {
			get { 
				AppearanceDefault res = base.HighlightDayCellSpecialAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellSpecialAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		protected internal override AppearanceDefault PressedDayCellSpecialAppearanceDefault {
			get { 
				AppearanceDefault res = base.PressedDayCellSpecialAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellSpecialAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault SelectedDayCellSpecialAppearanceDefault {
			get {
				AppearanceDefault res = base.SelectedDayCellSpecialAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellSpecialAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault HighlightSelectedDayCellSpecialAppearanceDefault {
			get {
				AppearanceDefault res = base.HighlightSelectedDayCellSpecialAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellSpecialAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(120, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault PressedSelectedDayCellSpecialAppearanceDefault {
			get {
				AppearanceDefault res = base.PressedSelectedDayCellSpecialAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = DayCellSpecialAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}


		/// <summary>
		/// Holiday cells repeat the scheme with the holiday fore color kept in each state.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightHolidayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.HighlightHolidayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = HolidayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		protected internal override AppearanceDefault PressedHolidayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.PressedHolidayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = HolidayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault SelectedHolidayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.SelectedHolidayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = HolidayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault HighlightSelectedHolidayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.HighlightSelectedHolidayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = HolidayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(120, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault PressedSelectedHolidayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.PressedSelectedHolidayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = HolidayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}

		
		/// <summary>
		/// Days outside the shown month repeat the scheme while keeping the inactive fore color, so
		/// they stay visually dimmer than active days when hovered or selected.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault InactiveHighlightDayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.InactiveHighlightDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = InactiveDayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		protected internal override AppearanceDefault InactivePressedDayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.InactivePressedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = InactiveDayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault InactiveSelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.InactiveSelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = InactiveDayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault InactiveHighlightSelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.InactiveHighlightSelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = InactiveDayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(120, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault InactivePressedSelectedDayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.InactivePressedSelectedDayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = InactiveDayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}

		
		/// <summary>
		/// Today's cell repeats the scheme with the today fore color.
		/// </summary>
		protected internal override DevExpress.Utils.AppearanceDefault HighlightTodayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.HighlightTodayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = TodayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 230, 230, 230);
				return res;
			}
		}
		protected internal override AppearanceDefault PressedTodayCellAppearanceDefault {
			get { 
				AppearanceDefault res = base.PressedTodayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = TodayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 204, 204, 204);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault SelectedTodayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.SelectedTodayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = TodayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault HighlightSelectedTodayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.HighlightSelectedTodayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = TodayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(120, 0, 120, 215);
				return res;
			}
		}
		protected internal override DevExpress.Utils.AppearanceDefault PressedSelectedTodayCellAppearanceDefault {
			get {
				AppearanceDefault res = base.PressedSelectedTodayCellAppearanceDefault;
				res.BackColor = Color.Empty;
				res.ForeColor = TodayCellAppearanceDefault.ForeColor;
				res.BorderColor = Color.FromArgb(255, 0, 120, 215);
				return res;
			}
		}
	}
	/// <summary>
	/// Classic paint style whose arrow buttons reuse day-cell back colors, so navigation arrows and
	/// day cells look alike when hovered or pressed.
	/// </summary>
	public class ClassicNewPaintStyle : CalendarPaintStyle {
		public ClassicNewPaintStyle(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
		/// <summary>
		/// Cached arrow appearance; null until first read of PressedArrowAppearance.
		/// </summary>
		AppearanceObject pressedArrowAppearance;
		public override AppearanceObject PressedArrowAppearance {
			get {
				// Built once on first access by cloning the base appearance, so the base object is
				// not altered. Because of the cache, a later change to PressedDayCellAppearance's
				// back color is not picked up.
				if (pressedArrowAppearance == null) {
					pressedArrowAppearance = (AppearanceObject)base.PressedArrowAppearance.Clone();
					pressedArrowAppearance.BackColor = this.PressedDayCellAppearance.BackColor;
				}
				return pressedArrowAppearance; 
			} 
		}
		/// <summary>
		/// Cached arrow appearance for the hover state, filled lazily like the pressed one.
		/// </summary>
		AppearanceObject highlighArrowAppearance;
		public override AppearanceObject HighlightArrowAppearance {
			get {
				if (highlighArrowAppearance == null) {
					// The clone isolates the base appearance; only BackColor is replaced, taken
					// from the highlighted day cell at first access.
					highlighArrowAppearance = (AppearanceObject)base.HighlightArrowAppearance.Clone();
					highlighArrowAppearance.BackColor = this.HighlightDayCellAppearance.BackColor;
				}
				return highlighArrowAppearance; 
			} 
		}
		/// <summary>
		/// A new classic header painter is returned on every read.
		/// </summary>
		protected internal override CalendarHeaderObjectPainter HeaderPainter {
			get {
				return new ClassicNewCalendarHeaderObjectPainter();
			}
		}
	}
}
