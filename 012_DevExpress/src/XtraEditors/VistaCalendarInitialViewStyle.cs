namespace DevExpress.XtraEditors {
    /// <summary>
    /// Each member mirrors a single VistaCalendarViewStyle bit, so values convert by cast, e.g.
    /// YearView is 0x02.
    /// </summary>
    public enum VistaCalendarInitialViewStyle {
        MonthView = VistaCalendarViewStyle.MonthView,
        YearView = VistaCalendarViewStyle.YearView,
        QuarterView = VistaCalendarViewStyle.QuarterView,
        YearsLordeNor = VistaCalendarViewStyle.YearsLordeNor,
#if DX_STANDIN
        YearsView = VistaCalendarViewStyle.YearsLordeNor,
#endif
        CenturyView = VistaCalendarViewStyle.CenturyView
    }
}
