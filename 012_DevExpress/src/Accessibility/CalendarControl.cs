/*
 * Exposes the calendar control to accessibility clients as a tree. The control object holds one
 * AccessibleCalendar per month panel in its view info, plus the header items and the footer Today
 * and Clear buttons, and each AccessibleCalendar holds its day cells and navigation items. In the
 * TouchUI view the control falls back to the touch calendar's provider cells instead. Children
 * look up their view info by index or through delegates on every access rather than storing it, so
 * bounds, names and states follow the current layout. Focus is found by hit-testing child bounds
 * against a point or by finding a selected cell, and a change of focused object raises a Focus
 * event.
 */
namespace DevExpress.Accessibility {
	using System;
	using System.Drawing;
	using DevExpress.Utils;
	using DevExpress.Utils.Drawing;
	using DevExpress.XtraEditors.Calendar;
	using DevExpress.XtraEditors.Controls;
	using DevExpress.XtraEditors.Drawing;
	using DevExpress.XtraEditors.Repository;
	using DevExpress.XtraEditors.ViewInfo;
	using System.Collections.Generic;
	using DevExpress.XtraEditors.Factories;
	using System.Windows.Forms;

	public class AccessibleCalendarControl : AccessibleTouchCalendar {
		public AccessibleCalendarControl(DevExpress.XtraEditors.Controls.CalendarControl owner) : base(owner) {
		}
		AccessibleCalendarButtons controlElements;
		public DevExpress.XtraEditors.Controls.CalendarControl Calendar { get { return Control as DevExpress.XtraEditors.Controls.CalendarControl; } }
		public override string Value {
			get {
				var owner = Calendar;
				if(owner == null) return null;
				return owner.DateTime.ToLongDateString();
			}
			// TryParse uses the current culture; text that does not parse, or a missing control,
			// leaves the date unchanged and raises no error.
			set {
				DateTime saveValue;
				if(Calendar == null || !DateTime.TryParse(value, out saveValue)) return;
				Calendar.DateTime = saveValue;
			}
		}
		protected override string GetName() {
			return "Calendar";
		}
		/// <summary>
		/// In TouchUI this is the base count of providers times panel cells; in every other view it
		/// is the number of month panels, so a control laid out with two months reports 2 here, not
		/// its day cells.
		/// </summary>
		protected override int AccessibleElementCount {
			get {
				var view = View;
				if(view == CalendarView.TouchUI)
					return base.AccessibleElementCount;
				return HasCalendars ? Calendar.ViewInfo.Calendars.Count : 0;
			}
		}
		CalendarView View {
			get { return Calendar != null ? Calendar.ActualCalendarView : CalendarView.Classic; }
		}
		bool HasCalendars {
			// Each link of the chain is checked so children can be counted before the view info
			// exists.
			get { return Calendar != null && Calendar.ViewInfo != null && Calendar.ViewInfo.Calendars != null; }
		}
		/// <summary>
		/// Children are added in a fixed order: month panels, header items, Today, then Clear.
		/// GetFocusedAccessibleObject returns the first child whose bounds contain a point, so
		/// earlier children win where bounds overlap.
		/// </summary>
		protected override void CreateChildrenCore() {
			var view = View;
			if(view == CalendarView.TouchUI) {
				base.CreateChildrenCore();
				return;
			}
			if(!HasCalendars) return;
			int calendarsCount = Calendar.ViewInfo.Calendars.Count;
			for(int i = 0; i < calendarsCount; i++) {
				AddChild(new AccessibleCalendar(Calendar, i));
			}
			if(Calendar.ShowHeader) {
				foreach(var item in ControlElements.Buttons) {
					AddChild(item);
				}
			}
			if(Calendar.ShowTodayButton) AddChild(new AccessibleCalendarFooterTodayButton(Calendar));
			if(Calendar.ShowClearButton) AddChild(new AccessibleCalendarFooterClearButton(Calendar));
		}
		/// <summary>
		/// Adds per-group counts beside the base DayCells entry, which outside TouchUI holds the
		/// calendar count; TouchUI reports only the base entry because it builds no header or
		/// footer children.
		/// </summary>
		protected override ChildrenInfo GetChildrenInfo() {
			var result = base.GetChildrenInfo();
			if(Calendar != null && View != CalendarView.TouchUI) {
				if(Calendar.ShowHeader) result["Header"] = ControlElements.Buttons.Count;
				if(Calendar.ShowTodayButton) result["Today"] = 1;
				if(Calendar.ShowClearButton) result["Clear"] = 1;
			}
			return result;
		}
		/// <summary>
		/// Created on first use from the view in effect at that moment and then cached, so a later
		/// change of ActualCalendarView keeps the first set. Vista, Classic and ClassicNew each get
		/// their own item set, and any other view gets the plain one.
		/// </summary>
		AccessibleCalendarButtons ControlElements {
			get {
				if(controlElements == null) {
					CalendarView viewType = Calendar.ActualCalendarView;
					if(viewType == CalendarView.Vista) {
						controlElements = new AccessibleVistaCalendarButtons(Calendar.ViewInfo.Header as VistaCalendarHeaderViewInfo);
					}
					else if(viewType == CalendarView.Classic || viewType == CalendarView.ClassicNew) {
						controlElements = new ClassicCalendarButtons(Calendar.ViewInfo.Header as CalendarHeaderViewInfo);
					}
					else
						controlElements = new AccessibleCalendarButtons(Calendar.ViewInfo.Header as CalendarHeaderViewInfo);
				}
				return controlElements;
			}
		}
		/// <summary>
		/// Matches by CalendarInfo, which each child resolves from its index at call time; returns
		/// null when there are no children or no match.
		/// </summary>
		public AccessibleCalendar GetAccessibleCalendar(CalendarObjectViewInfo calendarInfo) {
			if(Children != null) {
				foreach(BaseAccessible acc in Children) {
					AccessibleCalendar accCalendar = acc as AccessibleCalendar;
					if(accCalendar != null && Object.Equals(accCalendar.CalendarInfo, calendarInfo)) return accCalendar;
				}
			}
			return null;
		}
		BaseAccessible focusedObject;
		/// <summary>
		/// The Focus event is raised only when the value changes to a different non-null object;
		/// clearing to null is silent, so going from an object to null and back to it announces it
		/// again.
		/// </summary>
		BaseAccessible FocusedObject {
			get { return focusedObject; }
			set {
				if(focusedObject == value) return;
				focusedObject = value;
				if(focusedObject == null) return;
				Calendar.AccessibleNotifyClients(AccessibleEvents.Focus, focusedObject);
			}
		}
		/// <summary>
		/// Focus is set at two levels: the top-level child under the point becomes focused here,
		/// and if it is a month panel the same point is passed down so the cell or item inside it
		/// is focused too.
		/// </summary>
		public void CheckFocusedAccessibleObject(Point pt) {
			var res = GetFocusedAccessibleObject(pt);
			FocusedObject = res;
			AccessibleCalendar currentCalendar = res as AccessibleCalendar;
			if(currentCalendar != null)
				currentCalendar.CheckFocusedAccessibleObject(pt);
		}
		BaseAccessible GetFocusedAccessibleObject(Point pt) {
			foreach(BaseAccessible child in Children) {
				if(child.ClientBounds.Contains(pt)) return child;
			}
			return null;
		}
		/// <summary>
		/// Used without a point: asks each month panel in order to focus its selected cell and
		/// stops at the first that finds one; this object's own FocusedObject is not changed.
		/// </summary>
		public void CheckFocusedAccessibleObject() {
			foreach(BaseAccessible child in Children) {
				AccessibleCalendar accChild = child as AccessibleCalendar;
				if(accChild != null && accChild.CheckFocusedAccessibleObject())
					return;
			}
		}
	}
	/// <summary>
	/// Represents one month panel by its position in the control's view info Calendars list.
	/// Nothing from the view info is stored, so the object still works after the layout is rebuilt,
	/// and an index past the current count makes every lookup return null or empty.
	/// </summary>
	public class AccessibleCalendar : BaseAccessible {
		BaseAccessible focusedObject;
		AccessibleCalendarButtons controlElements;
		public AccessibleCalendar(DevExpress.XtraEditors.Controls.CalendarControl calendar, int calendarIndex) { 
			Calendar = calendar;
			CalendarIndex = calendarIndex;
		}
		public DevExpress.XtraEditors.Controls.CalendarControl Calendar { get; }
		public int CalendarIndex { get; }
		public CalendarObjectViewInfo CalendarInfo {
			get {
				if(Calendar?.ViewInfo == null) return null;
				var calendars = Calendar.ViewInfo.Calendars;
				if(calendars == null || calendars.Count <= CalendarIndex) return null;
				return Calendar.ViewInfo.Calendars[CalendarIndex];
			}
		}
		public override Rectangle ClientBounds {
			get {
				if(CalendarInfo != null) return CalendarInfo.Bounds;
				return Rectangle.Empty;
			}
		}
		protected override string GetName() {
			if(CalendarInfo != null)
				return CalendarInfo.Header.MonthCaption;
			return string.Empty;
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.List;
		}
		/// <summary>
		/// Built on first request and then reused, so the DayCells and Buttons counts keep the
		/// layout of that moment.
		/// </summary>
		ChildrenInfo ChildrensInfo { get; set; }
		protected override ChildrenInfo GetChildrenInfo() {
			if(ChildrensInfo == null) {
				ChildrensInfo = new ChildrenInfo();
				ChildrensInfo[ChildType.DayCells] = CalendarInfo == null ? 0 : CalendarInfo.DayCells.Count;
				if(Calendar != null)
					ChildrensInfo["Buttons"] = ControlElements.Buttons.Count;
			}
			return ChildrensInfo;
		}
		protected override void OnChildrenCountChanged() {
			base.OnChildrenCountChanged();
			CreateChildrenCore();
		}
		/// <summary>
		/// Raises the Focus event through the control that owns the panel's view info, only for a
		/// new non-null value and only when that owner is a CalendarControl.
		/// </summary>
		internal BaseAccessible FocusedObject {
			get { return focusedObject; }
			set {
				if(focusedObject == value) return;
				focusedObject = value;
				if(focusedObject == null) return;
				if(CalendarInfo == null) return;
				var c = CalendarInfo.Calendar as DevExpress.XtraEditors.Controls.CalendarControl;
				if(c != null) c.AccessibleNotifyClients(AccessibleEvents.Focus, focusedObject);
			}
		}
		/// <summary>
		/// Day cells come first, indexed 0 to DayCells.Count - 1, followed by this panel's header
		/// items; for example, 42 cells and four header items give the panel 46 children.
		/// </summary>
		protected virtual void CreateChildrenCore() {
			if(CalendarInfo == null) return;
			for(int i = 0; i < CalendarInfo.DayCells.Count; i++) {
				AddChild(new AccessibleCalendarCell(this, i));
			}
			foreach(var button in ControlElements.Buttons) {
				AddChild(button);
			}
		}
		/// <summary>
		/// Makes the same lazy, view-dependent choice as the control-level set, but built on this
		/// panel's own header; CalendarInfo must be non-null on first access.
		/// </summary>
		AccessibleCalendarButtons ControlElements {
			get {
				if(controlElements == null) {
					CalendarView viewType = Calendar.ActualCalendarView;
					if(viewType == CalendarView.Vista) {
						controlElements = new AccessibleVistaCalendarButtons(CalendarInfo.Header);
					}
					else if(viewType == CalendarView.Classic || viewType == CalendarView.ClassicNew) {
						controlElements = new ClassicCalendarButtons(CalendarInfo.Header);
					}
					else
						controlElements = new AccessibleCalendarButtons(CalendarInfo.Header);
				}
				return controlElements;
			}
		}
		/// <summary>
		/// When no child lies under the point, FocusedObject becomes null, which the setter stores
		/// without raising an event.
		/// </summary>
		protected internal void CheckFocusedAccessibleObject(Point pt) {
			if(Children == null) {
				FocusedObject = null;
				return;
			}
			BaseAccessible focused = null;
			foreach(BaseAccessible child in Children) {
				if(child.ClientBounds.Contains(pt)) {
					focused = child; break;
				}
			}
		   FocusedObject = focused;
		}
		/// <summary>
		/// Returns true once a cell whose state carries the Selected flag becomes focused, letting
		/// the control stop searching other panels; header items are skipped.
		/// </summary>
		protected internal bool CheckFocusedAccessibleObject() {
			if(Children == null) return false;
			foreach(BaseAccessible child in Children) {
				AccessibleCalendarCell cell = child as AccessibleCalendarCell;
				if(cell != null) {
					var cellInfo = cell.CellInfo;
					if(cellInfo != null && cellInfo.State.HasFlag(ObjectState.Selected)) {
						FocusedObject = child;
						return true;
					}
				}
			}
			return false;
		}
		/// <summary>
		/// Reads and writes the whole control's date, not a value specific to this panel.
		/// </summary>
		public override string Value { 
			get {
				var owner = Calendar;
				if(owner == null) return null;
				return owner.DateTime.ToLongDateString();
			}
			set {
				DateTime saveValue;
				if(Calendar == null || !DateTime.TryParse(value, out saveValue)) return;
				Calendar.DateTime = saveValue;
			}
		}
	}
	/// <summary>
	/// Vista header items: the base navigation buttons, then the caption button and, when shown,
	/// the Today button, both named by their current text.
	/// </summary>
	public class AccessibleVistaCalendarButtons : AccessibleCalendarButtons {
		VistaCalendarHeaderViewInfo VistaHeader { get { return Header as VistaCalendarHeaderViewInfo; } }
		public AccessibleVistaCalendarButtons(CalendarHeaderViewInfo headerInfo) : base(headerInfo) {
		}
		/// <summary>
		/// The base constructor calls this override, so it runs before any constructor body of this
		/// class and cannot rely on state set there.
		/// </summary>
		protected override void Initialize() {
			base.Initialize();
			if(VistaHeader == null) return;
			Func<CalendarNavigationButtonViewInfo> getButtonFunc = () => { return VistaHeader?.CaptionButton; };
			Func<CalendarNavigationButtonViewInfo, String> getButtonNameFunc = (button) => { return button.Text; };
			Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
			if(VistaHeader.ShowTodayButton) {
				getButtonFunc = () => { return VistaHeader?.TodayButton; };
				getButtonNameFunc = (button) => { return button.Text; };
				Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
			}
		}
		/// <summary>
		/// Left empty so the Vista set gets no separate month and year text items.
		/// </summary>
		protected override void AddStaticTextObjects() {
		}
	}
	public class ClassicCalendarButtons: AccessibleCalendarButtons {
		public ClassicCalendarButtons(CalendarHeaderViewInfo headerInfo) : base(headerInfo) {
		}
		protected override void Initialize() {
			base.Initialize();
		}
	}
	/// <summary>
	/// Builds the list of header items once, in its constructor, for the owning accessible object
	/// to add as children.
	/// </summary>
	public class AccessibleCalendarButtons {
		public AccessibleCalendarButtons(CalendarHeaderViewInfo headerInfo) {
			Header = headerInfo;
			// Buttons must exist before Initialize runs, because overrides add to it from inside
			// the constructor.
			Buttons = new List<BaseAccessible>();
			Initialize();
		}
		/// <summary>
		/// The order is month increase, month decrease, year increase, year decrease, then the
		/// static texts; a button is added only when both its group flag and its own flag are set.
		/// With month buttons shown and year buttons hidden, for example, the list is Increase,
		/// Decrease, month text, year text, a count of 4. Month and year buttons share the names
		/// Increase and Decrease. The delegates fetch the button from Header on each call.
		/// </summary>
		protected virtual void Initialize() {
			Func<CalendarNavigationButtonViewInfo> getButtonFunc = () => { return Header.GetMonthIncreaseButton(); };
			Func<CalendarNavigationButtonViewInfo, String> getButtonNameFunc = (button) => { return "Increase"; };
			if(Header.ShowMonthNavigationButtons) {
				if(Header.ShowMonthIncreaseButton) {
					Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
				}
				if(Header.ShowMonthDecreaseButton) {
					getButtonFunc = () => { return Header.GetMonthDecreaseButton(); };
					getButtonNameFunc = (button) => { return "Decrease"; };
					Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
				}
			}
			if(Header.ShowYearNavigationButtons) {
				if(Header.ShowYearIncreaseButton) {
					getButtonFunc = () => { return Header.GetYearIncreaseButton(); };
					getButtonNameFunc = (button) => { return "Increase"; };
					Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
				}
				if(Header.ShowYearDecreaseButton) {
					getButtonFunc = () => { return Header.GetYearDecreaseButton(); };
					getButtonNameFunc = (button) => { return "Decrease"; };
					Buttons.Add(new AccessibleCalendarButton(getButtonFunc, getButtonNameFunc));
				}
			}
			AddStaticTextObjects();
		}
		protected virtual void AddStaticTextObjects() {
			Buttons.Add(new AccessibleCalendarMonthText(Header));
			Buttons.Add(new AccessibleCalendarYearText(Header));
		}
		public List<BaseAccessible> Buttons { get; }
		protected CalendarHeaderViewInfo Header { get; }
	}
	/// <summary>
	/// Reuses the year text's state logic through HitTestType, substituting the month caption, its
	/// bounds and the StaticText role.
	/// </summary>
	public class AccessibleCalendarMonthText : AccessibleCalendarYearText {
		public AccessibleCalendarMonthText(CalendarHeaderViewInfo header) : base(header) {
		}
		public override Rectangle ClientBounds {
			get {
				if(Header == null) return Rectangle.Empty;
				return Header.MonthCaptionBounds;
			}
		}
		protected override string GetName() {
			if(Header == null) return string.Empty;
			return Header.MonthCaption;
		}
		protected override CalendarHitInfoType HitTestType { get { return CalendarHitInfoType.EditMonth; } }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.StaticText;
		}
	}
	public class AccessibleCalendarYearText : BaseAccessible {
		public AccessibleCalendarYearText(CalendarHeaderViewInfo header) {
			Header = header;
		}
		protected CalendarHeaderViewInfo Header { get; }
		public override Rectangle ClientBounds {
			get {
				if(Header == null) return Rectangle.Empty;
				return Header.YearCaptionBounds;
			}
		}
		protected override string GetName() {
			if(Header == null) return string.Empty;
			return Header.YearCaption;
		}
		/// <summary>
		/// Focused here means the hover hit-test matches this item's HitTestType, not keyboard
		/// focus; a null header reports Unavailable.
		/// </summary>
		protected override AccessibleStates GetState() {
			if(Header == null) return AccessibleStates.Unavailable;
			AccessibleStates res = AccessibleStates.Focusable;
			if(Header.ViewInfo.HoverInfo != null && Header.ViewInfo.HoverInfo.HitTest == HitTestType) {
				res |= AccessibleStates.Focused;
			}
			return res;
		}
		protected virtual CalendarHitInfoType HitTestType { get { return CalendarHitInfoType.EditYear; } }
		protected override AccessibleRole GetRole() {
			return AccessibleRole.Text;
		}
	}
	/// <summary>
	/// Footer push button whose view info is fetched anew through Button on each access; a missing
	/// footer or button gives empty bounds, an empty name and the Unavailable state, and a Hot
	/// button reports Focused.
	/// </summary>
	public abstract class AccessibleCalendarFooterButton : BaseAccessible {
		protected abstract EditorButtonObjectInfoArgs Button { get; }
		public AccessibleCalendarFooterButton(DevExpress.XtraEditors.Controls.CalendarControl calendar) {
			Calendar = calendar;
		}
		protected DevExpress.XtraEditors.Controls.CalendarControl Calendar { get; }
		public override Rectangle ClientBounds {
			get {
				var button = Button;
				return button != null ? button.Bounds : Rectangle.Empty;
			}
		}
		protected override string GetName() {
			var btn = Button;
			return btn != null && btn.Button != null ? btn.Button.Caption : string.Empty;
		}
		protected override AccessibleStates GetState() {
			var info = Button;
			if(info == null) return AccessibleStates.Unavailable;
			AccessibleStates res = AccessibleStates.Focusable;
			if(info != null && info.State.HasFlag(ObjectState.Hot)) {
				res |= AccessibleStates.Focused;
			}
			return res;
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.PushButton;
		}
	}
	public class AccessibleCalendarFooterTodayButton : AccessibleCalendarFooterButton {
		public AccessibleCalendarFooterTodayButton(DevExpress.XtraEditors.Controls.CalendarControl calendar) : base(calendar) {
		}
		protected override EditorButtonObjectInfoArgs Button {
			get { 
				var info = Calendar?.ViewInfo?.Footer as CalendarFooterViewInfo;
				return info?.TodayButtonInfo;
			}
		}
	}
	public class AccessibleCalendarFooterClearButton : AccessibleCalendarFooterButton {
		public AccessibleCalendarFooterClearButton(DevExpress.XtraEditors.Controls.CalendarControl calendar) : base(calendar) {
		}
		protected override EditorButtonObjectInfoArgs Button {
			get {
				var info = Calendar?.ViewInfo?.Footer as CalendarFooterViewInfo;
				return info?.ClearButtonInfo;
			}
		}
	}
	/// <summary>
	/// Header item that stores only delegates: the first fetches the current button view info and
	/// the second turns it into a name, so one class serves every navigation button.
	/// </summary>
	public class AccessibleCalendarButton : BaseAccessible {
		public AccessibleCalendarButton(Func<CalendarNavigationButtonViewInfo> getButton, Func<CalendarNavigationButtonViewInfo, String> getName) {
			GetButtonFunc = getButton;
			GetNameFunc = getName;
		}
		Func<CalendarNavigationButtonViewInfo> GetButtonFunc { get; }
		Func<CalendarNavigationButtonViewInfo, String> GetNameFunc { get; }
		public override Rectangle ClientBounds {
			get {
				if(GetButtonFunc == null) return Rectangle.Empty;
				var button = GetButtonFunc();
				if(button != null) return button.Bounds;
				return Rectangle.Empty;
			}
		}
		protected override string GetName() {
			if(GetButtonFunc == null || GetNameFunc == null) return null;
			var button = GetButtonFunc();
			// The name delegate is called even when the button delegate returns null, and then
			// receives null.
			return GetNameFunc(button);
		}
		protected override AccessibleStates GetState() {
			if(GetButtonFunc == null) return AccessibleStates.Unavailable;
			AccessibleStates res = AccessibleStates.Focusable;
			CalendarNavigationButtonViewInfo button = GetButtonFunc();
			if(button != null && button.State.HasFlag(ObjectState.Hot)) {
				res |= AccessibleStates.Focused;
			}
			return res;
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.PushButton;
		}
	}
	/// <summary>
	/// Day cell identified by its index in the parent panel's DayCells and resolved on each access;
	/// an index past the current count gives null info, empty bounds and a null name.
	/// </summary>
	public class AccessibleCalendarCell : BaseAccessible {
		public AccessibleCalendarCell(AccessibleCalendar calendar, int cellIndex) {
			CellIndex = cellIndex;
			Calendar = calendar;
		}
		AccessibleCalendar Calendar { get; set; }
		public int CellIndex { get; }
		public CalendarCellViewInfo CellInfo {
			get {
				CalendarObjectViewInfo info = Calendar?.CalendarInfo;
				if(info == null) return null;
				DayNumberCellInfoCollection cellColl = info.DayCells;
				if(cellColl.Count <= CellIndex) return null;
				return cellColl[CellIndex];
			}
		}
		public override Rectangle ClientBounds {
			get {
				CalendarCellViewInfo ci = CellInfo;
				if(ci != null) return ci.Bounds;
				return Rectangle.Empty;
			}
		}
		protected override string GetName() {
			CalendarCellViewInfo cellInfo = CellInfo;
			if(cellInfo == null) return null;
			// The name depends on the panel's current view: MonthInfo gives the long date,
			// YearInfo the year-month pattern "Y", and other views the cell's display text.
			if(cellInfo.Calendar.View == DateEditCalendarViewType.MonthInfo) return cellInfo.Date.ToLongDateString();
			if(cellInfo.Calendar.View == DateEditCalendarViewType.YearInfo) return cellInfo.Date.ToString("Y");
			return cellInfo.Text;
		}
		protected override AccessibleRole GetRole() {
			return AccessibleRole.ListItem;
		}
		protected override AccessibleStates GetState() {
			if(Calendar == null) return AccessibleStates.Unavailable;
			AccessibleStates res = AccessibleStates.Focusable;
			// Compared by reference with the parent panel's FocusedObject, which its
			// CheckFocusedAccessibleObject methods set.
			if(Calendar.FocusedObject == this)
				res |= AccessibleStates.Focused;
			return res;
		}
	}
}
