/*
 * Hosts a month calendar whose view info, painter and handler are each chosen by the factory
 * methods from ActualCalendarView: Vista, TouchUI, ClassicNew and Fluent get their own types, and
 * any other view falls back to the classic ones. Mouse clicks and wheel turns go to the handler.
 * OK, Cancel and Today events are stored in the Events list under static key objects. The touch
 * calendar interfaces pass their calls to the handler or view info cast to touch types, so several
 * of them work only in the TouchUI view. CalendarControlFilter hides header, footer and button
 * properties in the designer when the view is TouchUI.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Popup;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Printing;
using DevExpress.Printing.StandardFormatting;
using System.Globalization;
using System.Drawing.Drawing2D;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils;
using System.Linq;
using DevExpress.Utils.Text;
using DevExpress.Accessibility;
using DevExpress.Utils.Helpers;
using DevExpress.XtraEditors.Popups;
using DevExpress.Utils.Base;
using DevExpress.XtraEditors.ControlsInternal;
namespace DevExpress.XtraEditors {
	[
	DXToolboxItem(DXToolboxItemKind.Free),
	ToolboxTabName(AssemblyInfo.DXTabCommonControls),
	Designer("DevExpress.XtraEditors.Design.CalendarControlDesigner, " + AssemblyInfo.SRAssemblyEditorsDesign, typeof(System.ComponentModel.Design.IDesigner)),
	DevExpress.Utils.Design.SmartTagFilter(typeof(CalendarControlFilter)),
	Description("Displays a monthly calendar and allows an end-user to select a date."),
	ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "CalendarControl.bmp")
	]
	public class CalendarControl : CalendarControlBase, DevExpress.XtraEditors.Popup.IDateTouchCalendarControl, DevExpress.XtraEditors.Popups.ITouchCalendarControl, IPickItemsContainer, IMouseWheelSupport {
		/// <summary>
		/// The view info, painter and handler are each built here by the factory methods below,
		/// which read ActualCalendarView, before Init runs.
		/// </summary>
		public CalendarControl() {
			ResetViewInfo();
			ResetPainter();
			ResetHandler();
			Init();
		}
		/// <summary>
		/// Time editing counts as on only when CalendarTimeEditing is explicitly True, so Default
		/// counts as off.
		/// </summary>
		protected internal override bool ShowTimeEdit { get { return CalendarTimeEditing == DefaultBoolean.True; } }
		/// <summary>
		/// Moves View up to the next allowed view type. The loop stops before GetMaxView, so if no
		/// allowed view lies between, View ends at the maximum without checking it: from view 0
		/// with max 3 and views 1 and 2 not allowed, View becomes 3. This relies on the view enum
		/// values being consecutive.
		/// </summary>
		protected internal virtual void IncView() {
			if(View == GetMaxView()) return;
			DateEditCalendarViewType newView = View + 1;
			for(; newView < GetMaxView(); newView++) {
				if(IsAllowedView(newView)) break;
			}
			View = newView;
		}
		/// <summary>
		/// Mirrors IncView downward: if no allowed view lies above GetMinView, View ends at the
		/// minimum without checking it.
		/// </summary>
		protected internal virtual void DecView() {
			if(View == GetMinView()) return;
			DateEditCalendarViewType newView = View - 1;
			for(; newView > GetMinView(); newView--) {
				if(IsAllowedView(newView)) break;
			}
			View = newView;
		}
		/// <summary>
		/// Key object under which OkClick handlers are stored in the Events list. Nothing is raised
		/// when no handler is attached.
		/// </summary>
		static readonly object okClick = new object();
		[Description("This member supports the internal infrastructure, and is not intended to be used directly from your code."), DXCategory(CategoryName.Events)]
		public event EventHandler OkClick {
			add { Events.AddHandler(okClick, value); }
			remove { Events.RemoveHandler(okClick, value); }
		}
		protected internal override void RaiseOkClick() {
			EventHandler handler = this.Events[okClick] as EventHandler;
			if(handler != null) {
				handler(this, EventArgs.Empty);
			}
		}
		static readonly object cancelClick = new object();
		[Description("This member supports the internal infrastructure, and is not intended to be used directly from your code."), DXCategory(CategoryName.Events)]
		public event EventHandler CancelClick {
			add { Events.AddHandler(cancelClick, value); }
			remove { Events.RemoveHandler(cancelClick, value); }
		}
		protected internal override void RaiseCancelClick() {
			EventHandler handler = this.Events[cancelClick] as EventHandler;
			if(handler != null) {
				handler(this, EventArgs.Empty);
			}
		}
		/// <summary>
		/// The clock is placed on the left exactly when the control lays out right-to-left.
		/// </summary>
		protected internal override bool ClockIsLeft {
			get { return IsRightToLeft; }
		}
		#region Calendar
		/// <summary>
		/// The view info, painter and handler must come from the same ActualCalendarView case. The
		/// painter and handler factories below follow the same checks.
		/// </summary>
		protected override BaseStyleControlViewInfo CreateViewInfo() {
			if(ActualCalendarView == CalendarView.Vista) return new VistaCalendarViewInfo(this);
			if(ActualCalendarView == CalendarView.TouchUI) return new TouchCalendarViewInfo(this);
			if(ActualCalendarView == CalendarView.ClassicNew) return new ClassicNewCalendarViewInfo(this);
			if(ActualCalendarView == CalendarView.Fluent) return new FluentCalendarViewInfo(this);
			return new CalendarViewInfo(this);
		}
		protected override BaseControlPainter CreatePainter() {
			if(ActualCalendarView == CalendarView.Vista) return new VistaDateEditCalendarObjectPainter();
			if(ActualCalendarView == CalendarView.TouchUI) return new TouchCalendarPainter();
			if(ActualCalendarView == CalendarView.ClassicNew) return new ClassicNewCalendarPainter();
			if(ActualCalendarView == CalendarView.Fluent) return new FluentCalendarPainter();
			return new CalendarPainter();
		}
		/// <summary>
		/// Only TouchUI and Fluent have their own handlers; every other view uses the base handler.
		/// </summary>
		protected override CalendarControlHandlerBase CreateHandler() {
			if(ActualCalendarView == CalendarView.TouchUI) return new DateEditTouchCalendarHandler(this);
			if(ActualCalendarView == CalendarView.Fluent) return new FluentCalendarControlHandler(this);
			return base.CreateHandler();
		}
		protected virtual bool IsInOpenedPopup { get { return false; } }
		/// <summary>
		/// With more than one month shown, the value is kept unchanged. In an opened popup with a
		/// single month, a date from another month snaps to that month's first day: current month
		/// March and value April 17 gives 17 + (1 - 17) days, which is April 1.
		/// </summary>
		protected override DateTime ChangeSelectedDay(DateTime value) {
			if(RowCount > 1 || ColumnCount > 1) return value;
			if(value.Month != DateTime.Month && IsInOpenedPopup)
				return value.AddDays(1 - value.Day);
			return value;
		}
		/// <summary>
		/// Pressing Tab in the popup commits the current DateTime.
		/// </summary>
		protected internal virtual void ProcessTabPopupKey() {
			OnDateTimeCommit(DateTime);
		}
		public virtual void ResetState(object editDate, DateTime dateTime) {
			EditValue = editDate;
		}
		#endregion
		protected virtual void UpdateStartView() { }
		/// <summary>
		/// With DirectComposition enabled the back color is Color.Empty. Otherwise the appearance
		/// color is used, falling back to the view info default, or Color.Empty while no view info
		/// exists yet.
		/// </summary>
		protected override Color GetBackColorCore() {
			if(!DirectCompositionEnabled)
				return GetColor(Appearance.BackColor, ViewInfo == null ? Color.Empty : ViewInfo.DefaultAppearance.BackColor, Appearance.Options.UseBackColor);
			return Color.Empty;
		}
		/// <summary>
		/// Combines today's date with the time from TimeEdit when time editing is shown: today 5
		/// May with TimeEdit at 14:30:15.250 gives 5 May 14:30:15.250.
		/// </summary>
		protected internal virtual DateTime GetTodayDateTime() {
			DateTime date = GetTodayDate();
			if(ShowTimeEdit) {
				return new DateTime(date.Year, date.Month, date.Day, TimeEdit.Time.Hour, TimeEdit.Time.Minute, TimeEdit.Time.Second, TimeEdit.Time.Millisecond);
			}
			return date;
		}
		protected internal void CheckViewInfo() {
			CheckViewInfo(null);
		}
		protected internal virtual bool IsPopupCalendar {
			get { return false; }
		}
		/// <summary>
		/// Recomputes the start date first, then raises the change notification, so listeners see
		/// the new value.
		/// </summary>
		internal void ForceUpdateStartDate() {
			UpdateStartDate();
			OnStartDateChanged();
		}
		static readonly object todayClick = new object();
		[DXCategory(CategoryName.Events)]
		[Description("Fires when the Today button is clicked.")]
		public event EventHandler TodayClick {
			add { Events.AddHandler(todayClick, value); }
			remove { Events.RemoveHandler(todayClick, value); }
		}
		protected internal virtual void RaiseTodayClick() {
			EventHandler handler = this.Events[todayClick] as EventHandler;
			if(handler != null) {
				handler(this, EventArgs.Empty);
			}
		}
		public void PerformTodayClick() {
			Handler.PerformTodayClick();
		}
		#region ITouchCalendarControl Members
		/// <summary>
		/// The as-casts make these members null when the handler or view info is not a touch type.
		/// </summary>
		TouchCalendarHandler ITouchCalendarControl.Handler { get { return Handler as TouchCalendarHandler; } }
		Form ITouchCalendarControl.OwnerForm { get { return null; } }
		bool IPickItemsContainer.RaiseDisableCalendarDate(DateTime date) { return false; }
		TouchCalendarViewInfo ITouchCalendarControl.CalendarViewInfo { get { return ViewInfo as TouchCalendarViewInfo; } }
		DateTime IPickItemsContainer.CheckUpdateValidDate() {
			return Handler.CheckUpdateValidDate();
		}
		DateTime IDateTouchCalendarControl.GetMinValue() {
			return MinValue;
		}
		DateTime IDateTouchCalendarControl.GetMaxValue() {
			return MaxValue;
		}
		/// <summary>
		/// Both increments fall back to 1 when CalendarTimeProperties is null.
		/// </summary>
		int IDateTouchCalendarControl.GetSecondIncrement() {
			if(CalendarTimeProperties != null) return CalendarTimeProperties.TouchUISecondIncrement;
			return 1;
		}
		int IDateTouchCalendarControl.GetMinuteIncrement() {
			if(CalendarTimeProperties != null) return CalendarTimeProperties.TouchUIMinuteIncrement;
			return 1;
		}
		bool IDateTouchCalendarControl.ShowTime() {
			return CalendarTimeEditing == DefaultBoolean.True;
		}
		string IDateTouchCalendarControl.GetTouchCalendarMask() {
			return GetTouchCalendarMaskCore();
		}
		protected virtual string GetTouchCalendarMaskCore() { return "d"; }
		Size ITouchCalendarControl.Size {
			get { return base.Size; }
			set { base.Size = value; }
		}
		void ITouchCalendarControl.Invalidate() { base.Invalidate(); }
		/// <summary>
		/// These members use direct casts, so outside the TouchUI view they throw
		/// InvalidCastException instead of returning null.
		/// </summary>
		Rectangle IPickItemsContainer.ContentRectangle { get { return ((TouchCalendarViewInfo)CalendarViewInfo).PickContainerContentBounds; } }
		Rectangle IPickItemsContainer.ClientRectangle { get { return ((TouchCalendarViewInfo)CalendarViewInfo).PickContainerClientBounds; } }
		DateTime IPickItemsContainer.GetDateFromIndex(IItemsProvider provider, int itemIndex) {
			return ((TouchCalendarHandler)Handler).GetDateFromIndex(provider, itemIndex);
		}
		DateTime[] IPickItemsContainer.GetDateRangeForProvider(IItemsProvider provider, DateTime date) {
			return ((TouchCalendarHandler)Handler).GetDateRangeForProvider(provider, date);
		}
		/// <summary>
		/// The handler builds the date from the current pick items, and that date becomes
		/// EditValue.
		/// </summary>
		void IPickItemsContainer.SelectedPickItemChanged() {
			EditValue = ((TouchCalendarHandler)Handler).GetDateTimeFromContainer();
		}
		#endregion
		protected override void OnMouseClick(MouseEventArgs e) {
			base.OnMouseClick(e);
			Handler.OnMouseClick(e);
		}
		/// <summary>
		/// When XtraForm.ProcessSmartMouseWheel handles the event, the handler is skipped so the
		/// wheel is not processed twice.
		/// </summary>
		protected override void OnMouseWheel(MouseEventArgs e) {
			base.OnMouseWheel(e);
			if(XtraForm.ProcessSmartMouseWheel(this, e)) return;
			Handler.OnMouseWheel(e);
		}
		/// <summary>
		/// Calls through IMouseWheelSupport go straight to the handler, without the smart wheel
		/// check.
		/// </summary>
		void IMouseWheelSupport.OnMouseWheel(MouseEventArgs e) {
			Handler.OnMouseWheel(e);
		}
		/// <summary>
		/// Returns Size.Empty, meaning no maximum is computed, unless AutoSize or
		/// AutoSizeInLayoutControl is set.
		/// </summary>
		protected override Size CalcSizeableMaxSize() {
			if(!AutoSizeInLayoutControl && !AutoSize) return Size.Empty;
			return base.CalcSizeableMaxSize();
		}
		protected override void OnCalendarViewChanged() {
			base.OnCalendarViewChanged();
			// The HasAccessible check avoids creating the accessible object just to reset it.
			if(!HasAccessible) return;
			AccessibleCalendar.ResetContent();
		}
		/// <summary>
		/// Holds the last accessible object passed to AccessibleNotifyClients, so
		/// GetAccessibilityObjectById can return it when a client asks back for that object id.
		/// </summary>
		BaseAccessible AccessibleToNotify { get; set; }
		protected internal void AccessibleNotifyClients(AccessibleEvents accEvent, BaseAccessible accessible) {
			if(ShouldNotifyAccessibilityClients) {
				AccessibleToNotify = accessible;
				// A null accessible notifies for the control's own DXAccessible with object id -1.
				NotifyAccessibilityClients(accEvent, DXAccessibility.GetAutomationElementForNotify(accessible ?? DXAccessible, -1, -1), -1, accessible == null ? -1 : accessible.ObjectId);
			}
		}
		protected override AccessibleObject GetAccessibilityObjectById(int objectId) {
			if(AccessibleToNotify != null && AccessibleToNotify.ObjectId == objectId) {
				return AccessibleToNotify.Accessible;
			}
			return base.GetAccessibilityObjectById(objectId);
		}
		internal AccessibleCalendarControl AccessibleCalendar {
			get { return (AccessibleCalendarControl)DXAccessible; }
		}
		protected internal override void ResetAccessibleContent() {
			if(HasAccessible) AccessibleCalendar.ResetContent();
		}
		protected internal override void OnPropertiesChanged() {
			base.OnPropertiesChanged();
			ResetAccessibleContent();
		}
		protected override Accessibility.BaseAccessible CreateAccessibleInstance() {
			return new AccessibleCalendarControl(this);
		}
		protected override System.Windows.Forms.AccessibleObject CreateAccessibilityInstance() {
			// When accessibility is disabled, the standard WinForms accessible object is used
			// instead of the calendar's own.
			if(WindowsFormsSettings.DisableAccessibility == DefaultBoolean.True) return base.CreateAccessibilityInstance();
			return AccessibleCalendar.Accessible;
		}
	}
	public class CalendarControlFilter : ControlFilter {
		public new CalendarControl Control {
			get { return base.Control as CalendarControl; }
		}
		/// <summary>
		/// In the TouchUI view, these five properties return false and are hidden. Every other
		/// property, and every property in other views, goes to the base filter.
		/// </summary>
		public override bool FilterProperty(MemberDescriptor descriptor) {
			if(Control != null) {
				CalendarView view = Control.CalendarView;
				if(view == CalendarView.TouchUI) {
					if(descriptor.Name == "ShowHeader") return false;
					if(descriptor.Name == "ShowFooter") return false;
					if(descriptor.Name == "ShowWeekNumbers") return false;
					if(descriptor.Name == "ShowClearButton") return false;
					if(descriptor.Name == "ShowTodayButton") return false;
				}
			}
			return base.FilterProperty(descriptor);
		}
	}
}
