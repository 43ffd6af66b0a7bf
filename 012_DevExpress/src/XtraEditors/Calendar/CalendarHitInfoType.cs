/*
 * Lists 22 calendar hit-test regions numbered implicitly from Unknown at zero to RightScrollArea
 * at 21, so a default-initialized value reads as Unknown.
 */
namespace DevExpress.XtraEditors.Calendar {
    public enum CalendarHitInfoType {
        Unknown,
        MonthNumber,
        DecMonth,
        IncMonth,
        DecYear,
        IncYear,
        EditMonth,
        EditYear,
        WeekNumber,
        LeftArrow,
        RightArrow,
        LeftArrow2,
        RightArrow2,
        Cell,
        Caption,
        CurrentDate,
        Clear,
        Ok,
        Cancel,
        Today,
        LeftScrollArea,
        RightScrollArea,
    }
}
