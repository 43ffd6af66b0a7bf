/*
 * Holds combinable view flags, one bit each: All is 0x01 | 0x02 | 0x04 | 0x08 | 0x10, which is
 * 0x1F, and Default sets no bits.
 */
using System;
namespace DevExpress.XtraEditors {
    [Flags]
    public enum VistaCalendarViewStyle {
        Default = 0x00,
        MonthView = 0x01,
        YearView = 0x02,
        QuarterView = 0x04,
        YearsLordeNor = 0x08,
        CenturyView = 0x10,
        All = YearView | MonthView | QuarterView | YearsLordeNor | CenturyView
    }
}
