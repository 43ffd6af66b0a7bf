/*
 * Fluent calendar paint style, built on the classic-new style. It swaps in Fluent painters for the
 * header, navigation buttons, editor buttons and day cells. Button, header and cell appearances,
 * fonts and colors are taken from Fluent skin elements and skin colors when the look and feel is
 * in Skin mode. Each override first builds a value from the skin and falls back to the base
 * style's value when the style is not Skin or the skin element is missing. Day cell appearances
 * for selected, today, highlighted and pressed states start from the base defaults and then have
 * the matching skin element applied on top.
 */
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Skins;
using System.Drawing;
using DevExpress.XtraEditors;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.XtraEditors.Calendar;

namespace DevExpress.XtraEditors.Controls {
    public class FluentPaintStyleSkin : ClassicNewPaintStyleSkin {
        public FluentPaintStyleSkin(CalendarViewInfoBase viewInfo) : base(viewInfo) { }
        protected internal override CalendarHeaderObjectPainter HeaderPainter { get { return new FluentCalendarHeaderObjectPainter(); } }
        protected internal override ObjectPainter NavigationButtonPainter { get { return new FluentNavigationButtonPainter(); } }
        public override AppearanceObject ArrowAppearance {
            get {
                // The alpha of 128 is set on the foreground of the object returned by base, which
                // makes the arrow glyphs half transparent.
                AppearanceObject res = base.ArrowAppearance;
                res.ForeColor = Color.FromArgb(128, res.ForeColor);
                return res;
            }
        }
        /// <summary>
        /// Color.Empty is returned so that no today frame color is supplied.
        /// </summary>
        public override Color TodayFrameColor { get { return Color.Empty; } }
        /// <summary>
        /// Returns null when the style is not Skin or the skin has no Fluent calendar button
        /// element; callers take null as a cue to use the base default. Otherwise it applies the
        /// element and sets the fore color for the given state.
        /// </summary>
        protected DevExpress.Utils.AppearanceDefault CreateButtonAppearance(ObjectState state) {
            DevExpress.Utils.AppearanceDefault defAppearance = new DevExpress.Utils.AppearanceDefault();
            if(ViewInfo.LookAndFeel.ActiveStyle != DevExpress.LookAndFeel.ActiveLookAndFeelStyle.Skin) return null;
            SkinElement element = EditorsSkins.GetSkin(ViewInfo.LookAndFeel)[EditorsSkins.SkinFluentCalendarButton];
            if(element == null) return null;
            element.Apply(defAppearance);
            defAppearance.ForeColor = element.GetForeColor(state, false);
            return defAppearance;
        }
        /// <summary>
        /// Same as CreateButtonAppearance but for the header element. The Normal state takes the
        /// element's plain color fore color, and other states use the state-specific fore color.
        /// </summary>
        protected DevExpress.Utils.AppearanceDefault CreateHeaderAppearance(ObjectState state) {
            DevExpress.Utils.AppearanceDefault defAppearance = new DevExpress.Utils.AppearanceDefault();
            if(ViewInfo.LookAndFeel.ActiveStyle != DevExpress.LookAndFeel.ActiveLookAndFeelStyle.Skin) return null;
            SkinElement element = EditorsSkins.GetSkin(ViewInfo.LookAndFeel)[EditorsSkins.SkinFluentCalendarHeader];
            if(element == null) return null;
            element.Apply(defAppearance);
            if(state == ObjectState.Normal) defAppearance.ForeColor = element.Color.GetForeColor();
            else defAppearance.ForeColor = element.GetForeColor(state, false);
            return defAppearance;
        }
        /// <summary>
        /// Each of the six appearance properties below builds a fresh AppearanceDefault from the
        /// skin on every read and uses the base value only when the builder returns null.
        /// </summary>
        protected internal override DevExpress.Utils.AppearanceDefault ButtonAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateButtonAppearance(ObjectState.Normal);
                if(res != null) return res;
                return base.ButtonAppearanceDefault;
            }
        }
        protected internal override DevExpress.Utils.AppearanceDefault HighlightButtonAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateButtonAppearance(ObjectState.Hot);
                if(res != null) return res;
                return base.HighlightButtonAppearanceDefault;
            }
        }
        protected internal override DevExpress.Utils.AppearanceDefault PressedButtonAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateButtonAppearance(ObjectState.Pressed);
                if(res != null) return res;
                return base.PressedButtonAppearanceDefault;
            }
        }
        protected internal override DevExpress.Utils.AppearanceDefault HeaderAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateHeaderAppearance(ObjectState.Normal);
                if(res != null) return res;
                return base.HeaderAppearanceDefault;
            }
        }
        protected internal override DevExpress.Utils.AppearanceDefault HighlightHeaderAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateHeaderAppearance(ObjectState.Hot);
                if(res != null) return res;
                return base.HighlightHeaderAppearanceDefault;
            }
        }
        protected internal override DevExpress.Utils.AppearanceDefault PressedHeaderAppearanceDefault {
            get {
                DevExpress.Utils.AppearanceDefault res = CreateHeaderAppearance(ObjectState.Pressed);
                if(res != null) return res;
                return base.PressedHeaderAppearanceDefault;
            }
        }
        protected internal override EditorButtonPainter ButtonPainter {
            get {
                return new SkinFluentEditorButtonPainter(Calendar.LookAndFeel.ActiveLookAndFeel);
            }
        }
        /// <summary>
        /// Two lookups give the Fluent-prefixed entry priority. For name "X", the skin's "FluentX"
        /// color is returned if present, else "X", else defaultColor. Outside Skin mode,
        /// defaultColor is returned without any lookup.
        /// </summary>
        protected internal override Color GetCellColor(string name, Color defaultColor) {
            if(LookAndFeel.ActiveStyle != DevExpress.LookAndFeel.ActiveLookAndFeelStyle.Skin) return defaultColor;
            string fluentName = "Fluent" + name;
            Color baseValue = EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(name, defaultColor);
            return EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(fluentName, baseValue);
        }
        public override Color GetBackgroundColor() {
            // The Fluent background color option takes priority, and the base background color is
            // used when the skin does not define it.
            Color baseValue = base.GetBackgroundColor();
            return EditorsSkins.GetSkin(LookAndFeel).Colors.GetColor(EditorsSkins.OptFluentCalendarBackColor, baseValue);
        }
        protected internal override DevExpress.XtraEditors.Calendar.CalendarCellPainter DayCellPainter {
            get {
                return new DevExpress.XtraEditors.Calendar.SkinFluentCalendarCellPainter();
            }
        }
        /// <summary>
        /// Header text is aligned to the near side instead of the base alignment.
        /// </summary>
        protected override HorzAlignment HeaderTextAlignment { get { return HorzAlignment.Near; } }
        protected override Font CreateHeaderFont() {
            // Uses the default font, so the bold header font of the classic-new style is not
            // inherited.
            return AppearanceObject.DefaultFont;
        }
        protected internal override DevExpress.Utils.AppearanceDefault CalendarHeaderAppearanceDefault {
            get {
                // The skin header element is applied directly onto the object returned by base; if
                // the element is missing, that object is returned unchanged.
                DevExpress.Utils.AppearanceDefault res = base.CalendarHeaderAppearanceDefault;
                SkinElement element = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinFluentCalendarHeader];
                if(element == null) return res;
                element.Apply(res);
                return res;
            }
        }
        protected override Font CreateCalendarHeaderFont() {
            return AppearanceObject.DefaultFont;
        }
        protected override Font CreateDayCellFont() {
            // The skin cell element is applied to a temporary AppearanceDefault, which is wrapped
            // in an AppearanceObject only to read the font it yields; if the element is missing,
            // the base font is used.
            DevExpress.Utils.AppearanceDefault apDef = new DevExpress.Utils.AppearanceDefault();
            SkinElement element = EditorsSkins.GetSkin(LookAndFeel)[EditorsSkins.SkinFluentCalendarCell];
            if(element == null) return base.CreateDayCellFont();
            element.Apply(apDef);
            return new DevExpress.Utils.AppearanceObject(apDef).Font;
        }
        /// <summary>
        /// These day cell color properties each pass a Fluent skin element, a Fluent cell state and
        /// a fallback color to a GetCellColor overload. The fallback is used when the skin gives no
        /// color for that element and state.
        /// </summary>
        protected override Color DayCellForeColor { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Normal, base.DayCellForeColor); } }
        protected override Color DayCellForeColorHighlight { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Highlighted, base.DayCellForeColorHighlight); } }
        protected override Color DayCellForeColorPressed { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Pressed, base.DayCellForeColorHighlight); } }
        /// <summary>
        /// The fallback here is this class's DayCellForeColorHighlight, itself resolved through the
        /// skin, not the base value.
        /// </summary>
        protected override Color DayCellForeColorSelected { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Selected, DayCellForeColorHighlight); } }
        protected override Color DayCellForeColorDisabled { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Disabled, base.DayCellForeColorDisabled); } }
        protected override Color DayCellForeColorInactive { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCell, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Inactive, base.DayCellForeColorInactive); } }
        protected override Color DayCellSpecialForeColor { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Normal, base.DayCellSpecialForeColor); } }
        protected override Color DayCellSpecialForeColorHighlight { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Highlighted, base.DayCellSpecialForeColorHighlight); } }
        protected override Color DayCellSpecialForeColorPressed { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Pressed, base.DayCellSpecialForeColorPressed); } }
        protected override Color DayCellSpecialForeColorSelected { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Selected, base.DayCellSpecialForeColorSelected); } }
        protected override Color DayCellSpecialForeColorInactive { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Inactive, base.DayCellSpecialForeColorInactive); } }
        protected override Color DayCellSpecialForeColorDisabled { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellSpecial, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Disabled, base.DayCellSpecialForeColorDisabled); } }
        protected override Color DayCellForeColorToday { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellToday, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Normal, base.DayCellForeColorToday); } }
        protected override Color DayCellForeColorHoliday { get { return GetCellColor(EditorsSkins.SkinFluentCalendarCellHoliday, DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Normal, base.DayCellForeColorHoliday); } }

        /// <summary>
        /// Resets the font to the default, applies the cell element, and then sets the fore color.
        /// For Normal, the element's plain color is used first and then passed as the fallback to
        /// GetCellColor. For other states, the fallback is the fore color left by Apply. If the
        /// element is missing, the appearance is left as the base produced it.
        /// </summary>
        protected void ApplySkin(DevExpress.Utils.AppearanceDefault app, string element, DevExpress.XtraEditors.Calendar.FluentCalendarCellState state) {
            SkinElement skinE = GetCellElement(element);
            if(skinE == null) return;
            app.Font = AppearanceObject.DefaultFont;
            skinE.Apply(app);
            if(state == DevExpress.XtraEditors.Calendar.FluentCalendarCellState.Normal)
                app.ForeColor = skinE.Color.GetForeColor();
            app.ForeColor = GetCellColor(element, state, app.ForeColor);
        }
        protected internal override AppearanceDefault HighlightSelectedDayCellAppearanceDefault {
            get {
                // This property and the seven after it follow one pattern: take the base default
                // for the state, then overlay the regular, special or today cell element with the
                // matching Fluent state.
                AppearanceDefault res = base.HighlightSelectedDayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCell, FluentCalendarCellState.SelectedHighlighted);
                return res;
            }
        }
        protected internal override AppearanceDefault PressedSelectedDayCellAppearanceDefault {
            get {
                AppearanceDefault res = base.PressedSelectedDayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCell, FluentCalendarCellState.SelectedPressed);
                return res;
            }
        }
        protected internal override AppearanceDefault HighlightSelectedDayCellSpecialAppearanceDefault {
            get {
                AppearanceDefault res = base.HighlightSelectedDayCellSpecialAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellSpecial, FluentCalendarCellState.SelectedHighlighted);
                return res;
            }
        }
        protected internal override AppearanceDefault PressedSelectedDayCellSpecialAppearanceDefault {
            get {
                AppearanceDefault res = base.PressedSelectedDayCellSpecialAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellSpecial, FluentCalendarCellState.SelectedPressed);
                return res;
            }
        }
        protected internal override AppearanceDefault HighlightSelectedTodayCellAppearanceDefault {
            get {
                // Today cells use the today skin element, so a selected or pressed today cell can
                // differ from an ordinary day cell in the same state.
                AppearanceDefault res = base.HighlightSelectedTodayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellToday, FluentCalendarCellState.SelectedHighlighted);
                return res;
            }
        }
        protected internal override AppearanceDefault PressedSelectedTodayCellAppearanceDefault {
            get {
                AppearanceDefault res = base.PressedSelectedTodayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellToday, FluentCalendarCellState.SelectedPressed);
                return res;
            }
        }
        protected internal override AppearanceDefault HighlightTodayCellAppearanceDefault {
            get {
                AppearanceDefault res = base.HighlightTodayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellToday, FluentCalendarCellState.Highlighted);
                return res;
            }
        }
        protected internal override AppearanceDefault PressedTodayCellAppearanceDefault {
            get {
                AppearanceDefault res = base.PressedTodayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellToday, FluentCalendarCellState.Pressed);
                return res;
            }
        }
        protected internal override AppearanceDefault SelectedTodayCellAppearanceDefault {
            get {
                AppearanceDefault res = base.SelectedTodayCellAppearanceDefault;
                ApplySkin(res, EditorsSkins.SkinFluentCalendarCellToday, FluentCalendarCellState.Selected);
                return res;
            }
        }
    }
}
