/*
 * Resolves calendar colors and alignments from the current skin, falling back to the base
 * CalendarPaintStyle values when the skin or a needed entry is absent. CalendarPaintStyleSkin
 * looks colors up in the skin's color table, properties and button elements. It also supplies a
 * skin cell painter and transparent header backgrounds under direct composition. The two Vista
 * styles, one plain and one skinned, align cell text by calendar view. The skinned Vista style
 * also takes the header hover fore color from the editor button.
 */
using System.Windows.Forms;
using System.Drawing;
using DevExpress.XtraEditors;
using DevExpress.Utils;
using DevExpress.LookAndFeel;
using DevExpress.Skins;
using DevExpress.Skins.XtraForm;
using DevExpress.XtraEditors.Calendar;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Controls {
	/// <summary>
	/// Each override asks the skin first and passes the inherited value as the default, so
	/// unskinned or incomplete skins keep the base look.
	/// </summary>
	public class CalendarPaintStyleSkin : CalendarPaintStyle {
		public CalendarPaintStyleSkin(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
		protected internal override DevExpress.XtraEditors.Calendar.CalendarCellPainter DayCellPainter {
			get { return new SkinCalendarCellPainter(); }
		}
		/// <summary>
		/// Outside skin mode, or when the skin has no today-frame entry, this is the base frame
		/// color.
		/// </summary>
		public override Color TodayFrameColor {
			get { return GetCellColor(EditorsSkins.SkinCalendarTodayFrameColor, base.TodayFrameColor); }
		}
		/// <summary>
		/// Both separator colors read the same skin entry, falling back to
		/// SystemColors.ControlLight rather than to the base value.
		/// </summary>
		public override Color WeekNumbersSeparatorColor {
			get { 
				Color defaultColor = SystemColors.ControlLight;
				return GetCellColor(EditorsSkins.SkinCalendarSeparatorColor, defaultColor);
			}
		}
		public override Color WeekDaySeparatorColor {
			get { 
				Color defaultColor = SystemColors.ControlLight;
				return GetCellColor(EditorsSkins.SkinCalendarSeparatorColor, defaultColor);
			}
		}

		/// <summary>
		/// Reads a skin property, not the color table, and does not check ActiveStyle, so the skin
		/// is consulted in every look-and-feel style; the base color is only the default.
		/// </summary>
		public override Color GetBackgroundColor() {
			Color res = base.GetBackgroundColor();
			return EditorsSkins.GetSkin(LookAndFeel).Properties.GetColor(EditorsSkins.OptCalendarBackColor, res);
		}
		#region SkinColors 
		/// <summary>
		/// Returns the default when the look and feel is not in skin mode; otherwise looks the name
		/// up in the skin's color table, and the table falls back to the default for an unknown
		/// name.
		/// </summary>
		protected internal virtual Color GetCellColor(string name, Color defaultColor) {
			if(LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
				return defaultColor;
			return EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(name, defaultColor);
		}
		/// <summary>
		/// Normal, hot or pressed fore color of the skin's editor-button element; Color.Empty if
		/// the element is absent, which callers treat as "use the base value".
		/// </summary>
		protected virtual Color GetButtonForeColorCore(ObjectState state) {
			SkinElement element = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinEditorButton];
			if(element != null) return element.GetForeColor(state, false);
			return Color.Empty;
		}
		/// <summary>
		/// Prefers the calendar-button element and falls back to the generic editor-button element;
		/// Color.Empty means neither exists.
		/// </summary>
		protected virtual Color GetCalendarButtonForeColor(ObjectState state) {
			Skin skin = EditorsSkins.GetSkin(LookAndFeel);
			SkinElement calendarElement = skin[EditorsSkins.SkinCalendarButton];			
			SkinElement element = calendarElement != null ? calendarElement : skin[EditorsSkins.SkinEditorButton];
			if(element != null) return element.GetForeColor(state, true); 
			return Color.Empty;
		}
		/// <summary>
		/// Each of the three button fore colors uses the skin color for its state unless that color
		/// is Empty, and then uses the base color.
		/// </summary>
		protected override Color ButtonForeColor {
			get {
				Color buttonForeColor = GetCalendarButtonForeColor(ObjectState.Normal);
				if (buttonForeColor != Color.Empty)
					return buttonForeColor;
				return base.ButtonForeColor; 
			} 
		}
		protected override Color ButtonForeColorHighlight { 
			get {
				Color buttonForeColor = GetCalendarButtonForeColor(ObjectState.Hot);
				if (buttonForeColor != Color.Empty)
					return buttonForeColor;
				return base.ButtonForeColorHighlight; 
			} 
		}
		protected override Color ButtonForeColorPressed { 
			get {
				Color buttonForeColor = GetCalendarButtonForeColor(ObjectState.Pressed);
				if (buttonForeColor != Color.Empty)
					return buttonForeColor;
				return base.ButtonForeColorPressed; 
			} 
		}
		/// <summary>
		/// With direct composition on, all three header states are transparent. Otherwise they
		/// share one skin header color with SystemColors.ButtonFace as fallback, and unlike
		/// GetCellColor no ActiveStyle check is made.
		/// </summary>
		protected override Color HeaderBackColor { get { return Calendar.DirectCompositionEnabled ? Color.Transparent : EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(EditorsSkins.SkinCalendarHeaderColor, SystemColors.ButtonFace); } }
		protected override Color HeaderBackColorHighlight { get { return Calendar.DirectCompositionEnabled ? Color.Transparent : EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(EditorsSkins.SkinCalendarHeaderColor, SystemColors.ButtonFace); } }
		protected override Color HeaderBackColorPressed { get { return Calendar.DirectCompositionEnabled ? Color.Transparent : EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(EditorsSkins.SkinCalendarHeaderColor, SystemColors.ButtonFace); } }
		#endregion
		#region FluentColors
		protected SkinElement GetCellElement(string elementName) {
			return EditorsSkins.GetSkin(LookAndFeel)[elementName];
		}
		/// <summary>
		/// Maps a cell state to a fore color of a named skin element, returning the default outside
		/// skin mode or when the element is missing.
		/// </summary>
		protected Color GetCellColor(string elementName, FluentCalendarCellState state, Color defaultColor) {
			if(LookAndFeel.ActiveStyle != ActiveLookAndFeelStyle.Skin)
				return defaultColor;
			SkinElement element = GetCellElement(elementName);
			if(element == null)
				return defaultColor;
			// The plain, hot, pressed and selected states use the element's own fore colors and
			// ignore the default.
			if(state == FluentCalendarCellState.Default)
				return element.Color.GetForeColor();
			if(state == FluentCalendarCellState.Highlighted)
				return element.GetForeColor(ObjectState.Hot, false);
			if(state == FluentCalendarCellState.Pressed)
				return element.GetForeColor(ObjectState.Pressed, false);
			if(state == FluentCalendarCellState.Selected)
				return element.GetForeColor(ObjectState.Selected, false);
			// The selected-hot, selected-pressed, inactive and disabled states read named element
			// properties, so a missing property falls back to the default.
			if(state == FluentCalendarCellState.SelectedHighlighted)
				return element.Properties.GetColor("ForeColorSelectedHot", defaultColor);
			if(state == FluentCalendarCellState.SelectedPressed)
				return element.Properties.GetColor("ForeColorSelectedPressed", defaultColor);
			if(state == FluentCalendarCellState.Inactive)
				return element.Properties.GetColor("ForeColorInactive", defaultColor);
			if(state == FluentCalendarCellState.Disabled)
				return element.Properties.GetColor("ForeColorDisabled", defaultColor);
			// Any other state value gets the element's plain fore color.
			return element.Color.GetForeColor();			
		}
		/// <summary>
		/// These day-cell fore colors use the color-table overload of GetCellColor, each falling
		/// back to the inherited color.
		/// </summary>
		protected override Color DayCellForeColor { get { return GetCellColor(EditorsSkins.SkinCalendarNormalCellColor, base.DayCellForeColor); } }
		protected override Color DayCellForeColorHighlight { get { return GetCellColor(EditorsSkins.SkinCalendarHighlightedCellColor, base.DayCellForeColorHighlight); } }
		protected override Color DayCellForeColorPressed { get { return GetCellColor(EditorsSkins.SkinCalendarPressedCellColor, base.DayCellForeColorHighlight); } }
		/// <summary>
		/// Falls back to this class's DayCellForeColorHighlight, so without a selected-cell entry
		/// the order is skin highlight color, then base highlight color.
		/// </summary>
		protected override Color DayCellForeColorSelected { get { return GetCellColor(EditorsSkins.SkinCalendarSelectedCellColor, DayCellForeColorHighlight); } }
		protected override Color DayCellForeColorDisabled { get { return GetCellColor(EditorsSkins.SkinCalendarDisabledCellColor, base.DayCellForeColorDisabled); } }
		protected override Color DayCellForeColorInactive { get { return GetCellColor(EditorsSkins.SkinCalendarInactiveCellColor, base.DayCellForeColorInactive); } }
		protected override Color DayCellSpecialForeColor { get { return GetCellColor(EditorsSkins.SkinCalendarSpecialCellColor, base.DayCellSpecialForeColor); } }
		protected override Color DayCellSpecialForeColorHighlight { get { return GetCellColor(EditorsSkins.SkinCalendarHighlightedSpecialCellColor, base.DayCellSpecialForeColorHighlight); } }
		protected override Color DayCellSpecialForeColorPressed { get { return GetCellColor(EditorsSkins.SkinCalendarPressedSpecialCellColor, base.DayCellSpecialForeColorPressed); } }
		protected override Color DayCellSpecialForeColorSelected { get { return GetCellColor(EditorsSkins.SkinCalendarSelectedSpecialCellColor, base.DayCellSpecialForeColorSelected); } }
		protected override Color DayCellSpecialForeColorInactive { get { return GetCellColor(EditorsSkins.SkinCalendarInactiveSpecialCellColor, base.DayCellSpecialForeColorInactive); } }
		protected override Color DayCellSpecialForeColorDisabled { get { return GetCellColor(EditorsSkins.SkinCalendarDisabledSpecialCellColor, base.DayCellSpecialForeColorDisabled); } }
		protected override Color DayCellForeColorToday { get { return GetCellColor(EditorsSkins.SkinCalendarTodayCellColor, base.DayCellForeColorToday); } }
		protected override Color DayCellForeColorHoliday { get { return GetCellColor(EditorsSkins.SkinCalendarHolidayCellColor, base.DayCellForeColorHoliday); } }
		/// <summary>
		/// Two-level fallback: the week-day entry, else the normal-cell entry, else the base
		/// week-day color. Week numbers below resolve the same way.
		/// </summary>
		protected override Color WeekDayForeColor { 
			get { 
				Color defaultColor = GetCellColor(EditorsSkins.SkinCalendarNormalCellColor, base.WeekDayForeColor);
				Color color = GetCellColor(EditorsSkins.SkinCalendarWeekDayForeColor, defaultColor);
				return color;
			} 
		}
		protected override Color WeekNumberForeColor { 
			get { 
				Color defaultColor = GetCellColor(EditorsSkins.SkinCalendarNormalCellColor, base.WeekNumberForeColor);
				Color color = GetCellColor(EditorsSkins.SkinCalendarWeekNumberForeColor, defaultColor);
				return color;
			} 
		}
		/// <summary>
		/// Looks up the header fore color in the color table by this literal entry name.
		/// </summary>
		protected override Color HeaderForeColor { get { return GetCellColor("VistaDateEditHeaderForeColor", base.HeaderForeColor); } }
		#endregion
	}
	/// <summary>
	/// Classic unskinned style that only changes cell text alignment by view.
	/// </summary>
	public class VistaCalendarPaintStyle : CalendarPaintStyle{
		public VistaCalendarPaintStyle(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
		/// <summary>
		/// MonthInfo aligns far, YearsGroupInfo near, and any other view centered.
		/// </summary>
		protected override HorzAlignment DayCellTextAlignment {
			get {
				if(Calendar.View == DateEditCalendarViewType.MonthInfo)
					return HorzAlignment.Far;
				if(Calendar.View == DateEditCalendarViewType.YearsGroupInfo)
					return HorzAlignment.Near;
				return HorzAlignment.Center;
			}
		}
	}
	/// <summary>
	/// Skinned Vista style: same alignment rule as VistaCalendarPaintStyle on top of the skin color
	/// lookups.
	/// </summary>
	public class VistaCalendarPaintStyleSkin : CalendarPaintStyleSkin {
		public VistaCalendarPaintStyleSkin(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
		protected override HorzAlignment DayCellTextAlignment {
			get {
				if(Calendar.View == DateEditCalendarViewType.MonthInfo)
					return HorzAlignment.Far;
				if(Calendar.View == DateEditCalendarViewType.YearsGroupInfo)
					return HorzAlignment.Near;
				return HorzAlignment.Center;
			}
		}
		/// <summary>
		/// Uses the editor button's hot fore color when the skin defines one, otherwise the base
		/// header hover color.
		/// </summary>
		protected override Color HeaderForeColorHighlight {
			get {
				Color foreColor = GetButtonForeColorCore(ObjectState.Hot);
				if (!foreColor.IsEmpty)
					return foreColor;
				return base.HeaderForeColorHighlight;
			}
		}
	}
}
