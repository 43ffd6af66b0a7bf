/*
 * Turns clicks, modifier keys and left-button drags on a calendar into date ranges stored in
 * Calendar.SelectedRanges. OnMouseDown records the pressed point, hit info, grid position and the
 * calendar's StartDate. OnMouseMove reads that state to select the cell under the cursor, or, once
 * the pointer has moved far enough in multiselect mode, to build a marquee range.
 * UpdateSelectionByMouse swaps each new marquee range for the previous one, and OnMouseUp resets
 * the drag state through Clear. Most changes are batched between BeginUpdate and EndUpdate on the
 * range collection. The handler subclass re-renders the light effect on pointer events and routes
 * the month arrow buttons to OnArrowClick.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Linq;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils;
using DevExpress.Data.Filtering;
using DevExpress.Data.Filtering.Helpers;

namespace DevExpress.XtraEditors.Controls {
	public class CalendarSelectionManager {
		/// <summary>
		/// Read only by ProcessWeekNumberClick, where false keeps the existing ranges on a plain
		/// click without Ctrl or Shift.
		/// </summary>
		bool shouldClearSelected = true;
		public CalendarSelectionManager(CalendarControlBase calendar) {
			Calendar = calendar;
		}
		public CalendarControlBase Calendar { get; private set; }
		public CalendarViewInfoBase ViewInfo { get { return Calendar.ViewInfo; } }
		protected virtual DevExpress.XtraEditors.Calendar.CalendarCellViewInfo GetFirstActiveVisibleCellInfo() {
			return ViewInfo.GetFirstActiveVisibleCellInfo();
		}
		protected DevExpress.XtraEditors.Calendar.CalendarCellViewInfo SelectionStartCell { get; set; }
		/// <summary>
		/// Returns the exclusive end of the cell that holds date. The time is dropped, then one
		/// cell unit for the current view is added: a day in MonthInfo, a month in YearInfo, three
		/// months in QuarterInfo, a year in YearsInfo, and ten years in any other view. For
		/// example, 14:30 on some day in MonthInfo view yields midnight of the next day.
		/// </summary>
		protected DateTime GetEndDateTime(DateTime date) {
			DateTime startDate = new DateTime(date.Year, date.Month, date.Day);
			DateTime end = startDate;
			if (Calendar.View == DateEditCalendarViewType.MonthInfo)
				end = CalendarControlHelper.AddDays(startDate, 1);
			else if (Calendar.View == DateEditCalendarViewType.YearInfo)
				end = CalendarControlHelper.AddMonths(startDate, 1);
			else if (Calendar.View == DateEditCalendarViewType.QuarterInfo)
				end = CalendarControlHelper.AddMonths(startDate, 3);
			else if (Calendar.View == DateEditCalendarViewType.YearsInfo)
				end = CalendarControlHelper.AddYears(startDate, 1);
			else
				end = CalendarControlHelper.AddYears(startDate, 10);
			// If the helper hands back the start unchanged, the range becomes open-ended at
			// DateTime.MaxValue so it is not empty.
			if (end == startDate)
				return DateTime.MaxValue;
			return end;
		}
		/// <summary>
		/// Adjusts the range for the behavior first. A range already covered by a selected range is
		/// dropped, and selected ranges that the new one covers are removed, so this path adds no
		/// range nested inside another.
		/// </summary>
		public virtual void AddSelection(DateRange range) {
			range = AdjustRange(range);
			if(ContainsRange(range)) return;
			CheckRemoveContainedRange(range);
			Calendar.SelectedRanges.Add(range);
		}
		protected virtual DateRange AdjustRange(DateRange range) {
			if(Calendar.SelectionBehavior == CalendarSelectionBehavior.Simple)
				return AdjustRangeSimple(range);
			if(Calendar.SelectionBehavior == CalendarSelectionBehavior.OutlookStyle)
				return AdjustRangeOutlookStyle(range);
			return range;
		}
		/// <summary>
		/// Outlook-style start snapping. Going forward, once the span reaches six days the start
		/// moves to the week start GetStartOfWeekCore gives for FirstDayOfWeek. Going backward it
		/// moves to that week start plus six days, the other edge of the start's week.
		/// </summary>
		protected virtual DateTime AdjustSelectionStart(DateTime start, DateTime end) {
			TimeSpan weekTimeSpan = TimeSpan.FromDays(6);
			DayOfWeek startDay = Calendar.FirstDayOfWeek;
			if(end >= start) {
				if(end - start < weekTimeSpan) return start;
				return CalendarControlBase.GetStartOfWeekCore(start, startDay);
			}
			if(start - end < weekTimeSpan) return start;
			return CalendarControlBase.GetStartOfWeekCore(start, startDay) + weekTimeSpan;
		}
		/// <summary>
		/// Outlook-style end snapping, with a seven-day threshold. Going forward, an end that is
		/// not on a week boundary is pushed to the next boundary, its week start plus seven days.
		/// Going backward the end snaps to the start of its own week.
		/// </summary>
		protected virtual DateTime AdjustSelectionEnd(DateTime start, DateTime end) {
			TimeSpan weekTimeSpan = TimeSpan.FromDays(7);
			DayOfWeek startDay = Calendar.FirstDayOfWeek;
			if(end >= start) {
				if(end - start < weekTimeSpan) return end;
				DateTime endOfWeek = CalendarControlBase.GetStartOfWeekCore(end, startDay);
				if(end != endOfWeek)
					return endOfWeek + weekTimeSpan;
				return end;
			}
			if(start - end < weekTimeSpan) return end;
			return CalendarControlBase.GetStartOfWeekCore(end, startDay);
		}
		protected virtual DateRange AdjustRangeOutlookStyle(DateRange range) {
			DateTime start = AdjustSelectionStart(range.StartDate, range.EndDate);
			DateTime end = AdjustSelectionEnd(range.StartDate, range.EndDate);
			return new DateRange(start, end);
		}
		protected virtual DateRange AdjustRangeSimple(DateRange range) {
			return range;
		}
		/// <summary>
		/// The index advances only when nothing was removed, because RemoveAt shifts the later
		/// ranges down into slot i.
		/// </summary>
		void CheckRemoveContainedRange(DateRange range) {
			for(int i = 0; i < Calendar.SelectedRanges.Count; ) {
				if(range.Contains(Calendar.SelectedRanges[i])) {
					Calendar.SelectedRanges.BeginUpdate();
					Calendar.SelectedRanges.RemoveAt(i);
					Calendar.SelectedRanges.CancelUpdate();
				}
				else
					i++;
			}
		}
		protected internal virtual bool ContainsRange(DateRange range) {
			foreach (DateRange selRange in Calendar.SelectedRanges) {
				if(selRange.Contains(range)) return true;
			}
			return false;
		}
		protected internal DateRangeCollection Selection { get { return Calendar.SelectedRanges; } }
		protected bool IsMultiselect { get { return Calendar.IsMultiselectEnabled(); } }
		DateRange LastRangeSelectedByMouse { get; set; }
		/// <summary>
		/// Used during marquee drags. Without Ctrl or Shift, or without multiselect, the selection
		/// is cleared. Otherwise the range added by the previous mouse move is removed first, so a
		/// drag replaces its own range instead of piling up one range per move.
		/// </summary>
		public virtual void UpdateSelectionByMouse(DateRange range) {
			Calendar.SelectedRanges.BeginUpdate();
			try {
				if(!IsControlKeyPressed && !IsShiftKeyPressed || !IsMultiselect)
					Calendar.SelectedRanges.Clear();
				if(LastRangeSelectedByMouse != null)
					Calendar.SelectedRanges.Remove(LastRangeSelectedByMouse);
				AddSelection(range);
				LastRangeSelectedByMouse = range;
			}
			finally { Calendar.SelectedRanges.EndUpdate(); }
		}
		/// <summary>
		/// Header cells (weekday abbreviations and week numbers) are ignored, and a null cell
		/// clears the selection. Without multiselect, only the most detailed view is acted on.
		/// </summary>
		public virtual void UpdateSelection(DevExpress.XtraEditors.Calendar.CalendarCellViewInfo cell) {
			if(cell != null && (cell.IsWeekDayAbbreviation || cell.IsWeekNumber)) return;
			if(cell == null) { Calendar.SelectedRanges.Clear(); return; }
			bool isMinView = Calendar.View == Calendar.GetMinView();
			if(!IsMultiselect && !isMinView) return;
			Calendar.SelectedRanges.BeginUpdate();
			try {
				if(!IsControlKeyPressed || !IsMultiselect)
					Calendar.SelectedRanges.Clear();
				// Shift extends from an anchor cell, or from the first active visible cell if
				// there is no anchor. The later date is widened to its cell's end, so an anchor on
				// day 3 and a click on day 7 in MonthInfo view cover day 3 through midnight after
				// day 7.
				if(IsShiftKeyPressed && IsMultiselect) {
					if(SelectionStartCell == null)
						SelectionStartCell = GetFirstActiveVisibleCellInfo();
					if(SelectionStartCell != null && cell != null) {
						DateTime minDate = SelectionStartCell.Date.Date, maxDate = cell.Date.Date;
						if(maxDate > minDate)
							maxDate = GetEndDateTime(maxDate);
						else
							minDate = GetEndDateTime(minDate);
						AddSelection(new DateRange(minDate, maxDate));
					}
				}
				else {
					DateRange range = new DateRange(cell.Date, GetEndDateTime(cell.Date));
					// Ctrl-clicking a range that is already selected removes it, so it works as a
					// toggle.
					if(IsControlKeyPressed && IsMultiselect && Calendar.SelectedRanges.ContainsRange(range)) {
						Calendar.SelectedRanges.RemoveRange(range);
					} else
						AddSelection(range);
				}
			}
			finally {
				// The anchor moves only when no Shift extension happened, so repeated Shift-clicks
				// all extend from the same cell.
				if(!IsShiftKeyPressed || !IsMultiselect)
					SelectionStartCell = cell;
				Calendar.SelectedRanges.EndUpdate();
			}
		}
		protected internal virtual bool IsShiftKeyPressed { get { return Control.ModifierKeys.HasFlag(Keys.Shift); } }
		protected internal virtual bool IsControlKeyPressed { get { return Control.ModifierKeys.HasFlag(Keys.Control); } }
		/// <summary>
		/// Replaces the whole selection with one adjusted range. It does nothing while
		/// SuppressSetSelection is true.
		/// </summary>
		public virtual void SetSelection(DateRange range) {
			if(SuppressSetSelection) return;
			Selection.BeginUpdate();
			try {
				Selection.Clear();
				range = AdjustRange(range);
				Selection.Add(range);
			} finally {
				Selection.EndUpdate();
			}
		}
		protected internal bool SuppressSetSelection { get; set; }
		protected Point DownPoint { get; set; }
		protected DevExpress.XtraEditors.Calendar.CalendarHitInfo DownInfo { get; set; }
		protected Point StartNavigationPoint { get; set; }
		protected DateTime DownStartDateTime { get; set; }
		public bool IsMarqueeSelection { get; private set; }
		/// <summary>
		/// Only the left button acts. It stores the state that OnMouseMove, CalcEndCell and
		/// CalcStartCell read later, and resets LastRangeSelectedByMouse so the next drag starts
		/// fresh.
		/// </summary>
		public virtual void OnMouseDown(MouseEventArgs e) {
			if(Calendar.IsDesignMode || Calendar.ReadOnly) return;
			if(e.Button != MouseButtons.Left) return;
			ViewInfo.SuppressStateChangeAnimation = true;
			LastRangeSelectedByMouse = null;
			DownPoint = e.Location;
			DownInfo = Calendar.GetHitInfo(e);
			StartCell = DownInfo.Cell;
			EndCell = DownInfo.Cell;
			DownStartDateTime = Calendar.StartDate;
			StartNavigationPoint = NavigationGrid.GetPosition(DownInfo.Cell);
			if(CanUpdateSelectionOnMouseDown(DownInfo))
				UpdateSelection(DownInfo.Cell);
			IsMarqueeSelection = false;
		}
		/// <summary>
		/// A plain click selects at the most detailed view. In coarser views it selects only with
		/// Ctrl or Shift held, and only when the press landed in a cell.
		/// </summary>
		protected virtual bool CanUpdateSelectionOnMouseDown(DevExpress.XtraEditors.Calendar.CalendarHitInfo hitInfo) {
			if (Calendar.ReadOnly) return false;
			if(!DownInfo.IsInCell) return false;
			if(Calendar.View == Calendar.GetMinView()) return true;
			if(IsControlKeyPressed || IsShiftKeyPressed) return true;
			return false;
		}
		protected virtual bool CanUpdateSelectionOnMouseMove(DevExpress.XtraEditors.Calendar.CalendarHitInfo hitInfo) {
			if(Calendar.ReadOnly) return false;
			if(!hitInfo.IsInCell) return false;
			if (hitInfo.Cell.IsDisabled) return false;
			return true;
		}
		/// <summary>
		/// Resets the drag state. DownInfo and IsMarqueeSelection are left as they are until the
		/// next OnMouseDown resets them.
		/// </summary>
		public virtual void Clear() {
			ViewInfo.SuppressStateChangeAnimation = false;
			DownPoint = Point.Empty;
			StartCell = null;
			EndCell = null;
			LastRangeSelectedByMouse = null;
		}
		public virtual void OnMouseUp(MouseEventArgs e) {
			if(Calendar.IsDesignMode || Calendar.ReadOnly) return;
			Clear();
		}
		/// <summary>
		/// Builds a rectangle that does not depend on the order of the two points. For example,
		/// (10,20) and (4,30) give X=4, Y=20, width 6, height 10.
		/// </summary>
		protected Rectangle GetSelectionBounds(Point pt1, Point pt2) {
			return new Rectangle(
				Math.Min(pt1.X, pt2.X),
				Math.Min(pt1.Y, pt2.Y),
				Math.Abs(pt1.X - pt2.X),
				Math.Abs(pt1.Y - pt2.Y));
		}
		public DevExpress.XtraEditors.Calendar.CalendarCellViewInfo EndCell { get; private set; }
		public DevExpress.XtraEditors.Calendar.CalendarCellViewInfo StartCell { get; private set; }
		/// <summary>
		/// The drag must have started in a cell. Without multiselect, the cell under the cursor is
		/// simply selected.
		/// </summary>
		public virtual void OnMouseMove(MouseEventArgs e) {
			if(Calendar.IsDesignMode || Calendar.ReadOnly) return;
			if (e.Button != MouseButtons.Left || DownInfo == null || !DownInfo.IsInCell) return;
			if (!Calendar.IsMultiselectEnabled()) {
				DevExpress.XtraEditors.Calendar.CalendarHitInfo hitInfo = Calendar.GetHitInfo(e.Location);
				if (CanUpdateSelectionOnMouseMove(hitInfo)) {
					UpdateSelection(hitInfo.Cell);
				}
				return;
			}
			// In multiselect mode, a marquee starts once the pointer passes MarqueeSelectionDelta
			// and stays on until the next mouse down.
			if(!IsMarqueeSelection && !ShouldStartMarqueeSelection(e.Location)) return;
			IsMarqueeSelection = true;
			DevExpress.XtraEditors.Calendar.CalendarCellViewInfo startCell = DownInfo.Cell;
			DevExpress.XtraEditors.Calendar.CalendarCellViewInfo endCell = CalcEndCell(e);
			EndCell = endCell;
			if (IsInvalidSelection(startCell, endCell)) return;
			DateTime start = startCell.Date;
			DateTime end = endCell.Date;
			// When both ends are week-number cells, the later end is pushed six days forward so
			// the range covers that whole week.
			if(startCell.IsWeekNumber && endCell.IsWeekNumber) {
				if(startCell == endCell || start < end)
					end = CalendarControlHelper.AddDays(end, 6);
				else if(start > end)
					start = CalendarControlHelper.AddDays(start, 6);
			}
			DateTime rangeStart = start < end ? start : end;
			DateTime rangeEnd = start < end ? end : start;
			rangeEnd = GetEndDateTime(rangeEnd);
			// The end is truncated to midnight unless it is the DateTime.MaxValue sentinel, which
			// has to stay as it is to remain open-ended.
			DateTime adjustedEnd = (rangeEnd == DateTime.MaxValue) ? rangeEnd : rangeEnd.Date;
			DateRange selectionRange = new DateRange(rangeStart.Date, adjustedEnd);
			UpdateSelectionByMouse(selectionRange);
		}
		/// <summary>
		/// A drag is rejected if no end cell was found, or if it ran from a date cell onto the
		/// weekday header row.
		/// </summary>
		protected bool IsInvalidSelection(DevExpress.XtraEditors.Calendar.CalendarCellViewInfo startCell, DevExpress.XtraEditors.Calendar.CalendarCellViewInfo endCell) {
			if (endCell == null)
				return true;
			return (!startCell.IsWeekDayAbbreviation) && (endCell.IsWeekDayAbbreviation);
		}
		/// <summary>
		/// Three pixels scaled by the skin's DPI factor; at a factor of 1.5 the threshold is 4.5.
		/// </summary>
		protected double MarqueeSelectionDelta {
			get {
				return 3f * DevExpress.Skins.CommonSkins.GetSkin(ViewInfo.LookAndFeel).DpiScaleFactor;
			}
		}
		/// <summary>
		/// Euclidean distance from the press point; a move of (3,4) is 5, which starts a marquee at
		/// a factor of 1.
		/// </summary>
		protected virtual bool ShouldStartMarqueeSelection(Point point) {
			Point delta = new Point(point.X - DownPoint.X, point.Y - DownPoint.Y);
			double dist = Math.Sqrt(delta.X * delta.X + delta.Y * delta.Y);
			return dist > MarqueeSelectionDelta;
		}
		protected CalendarNavigationGrid NavigationGrid { get { return ViewInfo.NavigationGrid; } }
		/// <summary>
		/// When the pointer is outside every cell, this walks the navigation grid from the start
		/// position toward the pointer. Point.X is the row and Point.Y the column. A direction of
		/// zero counts as +1. Rows with empty bounds are skipped, and the walk stops at the first
		/// row or column lying beyond the pointer. The last grid slot reached is kept.
		/// </summary>
		protected virtual DevExpress.XtraEditors.Calendar.CalendarCellViewInfo CalcEndCell(MouseEventArgs e) {
			DevExpress.XtraEditors.Calendar.CalendarHitInfo info = Calendar.GetHitInfo(e);
			if (info.IsInCell) return info.Cell;
			int columnDelta = Math.Sign(e.Location.X - DownPoint.X);
			int rowDelta = Math.Sign(e.Location.Y - DownPoint.Y);
			if (columnDelta == 0) columnDelta = 1;
			if (rowDelta == 0) rowDelta = 1;
			Point downCell = CalcStartCell();
			Point endCell = new Point(-1, -1);
			for (int row = downCell.X; row >= 0 && row < NavigationGrid.RowCount; row += rowDelta) {
				if (NavigationGrid.RowsBounds[row].IsEmpty) continue;
				if (rowDelta < 0) {
					if(NavigationGrid.RowsBounds[row].Bottom < e.Location.Y)
						break;
				}
				if (rowDelta > 0) {
					if(NavigationGrid.RowsBounds[row].Top > e.Location.Y)
						break;
				}
				for (int col = downCell.Y; col >= 0 && col < NavigationGrid.ColumnCount; col += columnDelta) {
					if (columnDelta < 0 && NavigationGrid.ColumnBounds[col].Right < e.X || columnDelta > 0 && NavigationGrid.ColumnBounds[col].Left > e.X) break;
					endCell = new Point(row, col);
				}
			}
			if (endCell.X == -1 || endCell.Y == -1)
				return null;
			// If the slot reached is empty, the same row is searched back toward the start for the
			// nearest real cell.
			if (NavigationGrid[endCell.X, endCell.Y] == null) {
				columnDelta = -columnDelta;
				for (int col = endCell.Y; col >= 0 && col < NavigationGrid.ColumnCount; col += columnDelta) {
					if (NavigationGrid[endCell.X, col] != null)
						return NavigationGrid[endCell.X, col];
				}
			}
			return NavigationGrid[endCell.X, endCell.Y];
		}
		/// <summary>
		/// If the calendar scrolled after the press (StartDate changed), the start column is
		/// pinned: column 0 after scrolling forward, the last column after scrolling back. A -1
		/// coordinate means the press was outside the grid and is returned as is.
		/// </summary>
		Point CalcStartCell() {
			if(StartNavigationPoint.X == -1 || StartNavigationPoint.Y == -1 || DownStartDateTime == Calendar.StartDate)
				return StartNavigationPoint;
			if(DownStartDateTime < Calendar.StartDate)
				return new Point(StartNavigationPoint.X, 0);
			if(DownStartDateTime > Calendar.StartDate)
				return new Point(StartNavigationPoint.X, NavigationGrid.ColumnCount - 1);
			return StartNavigationPoint;
		}
		/// <summary>
		/// Adds each day cell in the clicked header's column as a separate one-day range. It clears
		/// first unless Ctrl or Shift is held in multiselect mode.
		/// </summary>
		protected internal virtual void ProcessWeekDayAbbreviationClick(DevExpress.XtraEditors.Calendar.CalendarCellViewInfo cell) {
			if(!Calendar.IsMultiselectEnabled()) return;
			Selection.BeginUpdate();
			try {
				if(!IsControlKeyPressed && !IsShiftKeyPressed || !IsMultiselect)
					Selection.Clear();
				for(int i = 0; i < cell.ViewInfo.DayCells.Length; i++) {
					DevExpress.XtraEditors.Calendar.CalendarCellViewInfo cellInfo = cell.ViewInfo.DayCells[i];
					if(cell.Column == cellInfo.Column)
						AddSelection(new DateRange(cellInfo.Date));
				}
			}
			finally { Selection.EndUpdate(); }
		}
		/// <summary>
		/// Passes the cell's date to the handler with false as the second argument.
		/// </summary>
		protected internal virtual void ProcessDayNumberClick(DevExpress.XtraEditors.Calendar.CalendarCellViewInfo cell, Action<DateTime, bool> setEditDateHandler) {
			setEditDateHandler.Invoke(cell.Date, false);
		}
		protected internal bool ShouldClearSelected {
			get { return shouldClearSelected; }
			set { shouldClearSelected = value; }
		}
		/// <summary>
		/// Selects seven days from the week cell's date. The end becomes open if adding seven days
		/// cannot move the date, and is then capped at Calendar.MaxValue.
		/// </summary>
		protected internal virtual void ProcessWeekNumberClick(DevExpress.XtraEditors.Calendar.CalendarCellViewInfo cell) {
			if(!Calendar.IsMultiselectEnabled()) return;
			Selection.BeginUpdate();
			try {
				if(!IsControlKeyPressed && !IsShiftKeyPressed && ShouldClearSelected || !IsMultiselect)
					Selection.Clear();
				DateTime end = CalendarControlHelper.AddDays(cell.Date, 7);
				if(end == cell.Date)
					end = DateTime.MaxValue;
				end = end > Calendar.MaxValue ? Calendar.MaxValue : end;
				AddSelection(new DateRange(cell.Date, end));
			}
			finally { Selection.EndUpdate(); }
		}
		/// <summary>
		/// Returns false here; it is virtual so derived types can change the answer.
		/// </summary>
		protected internal virtual bool CanScrollCalendarOnMouseUp(DevExpress.XtraEditors.Calendar.CalendarHitInfoType hitInfoType) {
			return false;
		}
		protected internal virtual void ApplySelectionRestrictions() {
		}
	}
	/// <summary>
	/// Each pointer override runs the base handling first. When the light effect is enabled, it
	/// then asks the DirectX provider, if there is one, to render again so the effect follows the
	/// cursor.
	/// </summary>
	public class FluentCalendarControlHandler : CalendarControlHandler {
		public FluentCalendarControlHandler(CalendarControlBase calendar)
			: base(calendar) {
		}
		protected bool IsLightEnabled {
			get {
				return Calendar.IsLightEnabled;
			}
		}
		public override void OnMouseMove(MouseEventArgs e) {
			base.OnMouseMove(e);
			if (IsLightEnabled) {
				Calendar.GetDirectXProvider()?.Render();
			}
		}
		public override void OnMouseEnter(EventArgs e) {
			base.OnMouseEnter(e);
			if (IsLightEnabled) {
				Calendar.GetDirectXProvider()?.Render();
			}
		}
		public override void OnMouseLeave(EventArgs e) {
			base.OnMouseLeave(e);
			if (IsLightEnabled) {
				Calendar.GetDirectXProvider()?.Render();
			}
		}
		protected internal override void OnMonthDecreaseButtonClick(object sender, EventArgs e) {
			OnArrowClick(-MonthDelta, false);
		}
		protected internal override void OnMonthIncreaseButtonClick(object sender, EventArgs e) {
			OnArrowClick(MonthDelta, false);
		}
	}
}
