/*
 * Declares one method that updates the appearance of a given calendar cell style.
 */
namespace DevExpress.XtraEditors.Controls {
	public interface ICalendarCellStyleProvider {
		void UpdateAppearance(CalendarCellStyle cell);
	}
}
