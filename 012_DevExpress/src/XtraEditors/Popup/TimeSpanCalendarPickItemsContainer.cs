/*
 * Makes the calendar picker build time-span panels, passing each items provider and its index on
 * to TimeSpanCalendarPickItemsPanel.
 */
using DevExpress.XtraEditors.Popups;

namespace DevExpress.XtraEditors.Popup {
    public class TimeSpanCalendarPickItemsContainer: CalendarPickItemsContainer {
        protected override PickItemsPanel CreatePanel(IItemsProvider itemsProvider, int index) {
            return new TimeSpanCalendarPickItemsPanel(this, itemsProvider, index);
        }
    }
}
