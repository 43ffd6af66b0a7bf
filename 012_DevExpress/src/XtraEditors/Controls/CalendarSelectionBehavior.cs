/*
 * Lists the Simple and OutlookStyle selection behaviors, with Simple as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum CalendarSelectionBehavior {
        Simple, 
        OutlookStyle 
    }
}
