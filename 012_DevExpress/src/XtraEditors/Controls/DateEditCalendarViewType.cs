namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Numbers five calendar view types explicitly, from MonthInfo at zero to YearsGroupInfo at
    /// four.
    /// </summary>
    public enum DateEditCalendarViewType {
        MonthInfo = 0,
        YearInfo = 1,
        QuarterInfo = 2,
        YearsInfo = 3,
        YearsGroupInfo = 4
    }
}
