/*
 * A calendar with its clear and today buttons hidden that reports its selected date ranges as
 * DateTime or DateOnly intervals and can replace them from such intervals. Setting a selection
 * clears SelectedRanges and adds one DateRange per interval, all between BeginUpdate and
 * EndUpdate.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Filtering.Controls; 

[ToolboxItem(false)]
public partial class FilterCalendarControl : VistaCalendarControl {
	public FilterCalendarControl() {
		ShowClearButton = false;
		ShowTodayButton = false;
		// Makes the control selectable so it can take focus.
		SetStyle(ControlStyles.Selectable | ControlStyles.UserMouse, true);
	}

	public IReadOnlyCollection<Interval<DateTime>> GetDateTimeIntervals() {
		return GetIntervals<DateTime>(SelectedRanges).ToArray();
	}

	public IReadOnlyCollection<Interval<DateOnly>> GetDateOnlyIntervals() {
		return GetIntervals<DateOnly>(SelectedRanges).ToArray();
	}

	/// <summary>
	/// Every interval needs both a Begin and an End, because reading Value on an empty nullable
	/// throws InvalidOperationException. An empty collection just clears the selection.
	/// </summary>
	public void SetSelection(IReadOnlyCollection<Interval<DateTime>> dateIntervals) {
		SelectedRanges.BeginUpdate();
		SelectedRanges.Clear();
		foreach(var item in dateIntervals) {
			var begin = item.Begin.Value;
			var end = item.End.Value;
			SelectedRanges.Add(new DateRange(begin, end));
		}
		SelectedRanges.EndUpdate();
	}

	public void SetSelection(IReadOnlyCollection<Interval<DateOnly>> dateIntervals) {
		SelectedRanges.BeginUpdate();
		SelectedRanges.Clear();
		foreach(var item in dateIntervals) {
			var begin = CreateDateTime(item.Begin.Value);
			var end = CreateDateTime(item.End.Value);
			SelectedRanges.Add(new DateRange(begin, end));
		}
		SelectedRanges.EndUpdate();
	}

	/// <summary>
	/// Produces midnight of that day with DateTimeKind.Unspecified.
	/// </summary>
	private static DateTime CreateDateTime(DateOnly dateOnly) {
		return new DateTime(dateOnly.Year, dateOnly.Month, dateOnly.Day);
	}
}
