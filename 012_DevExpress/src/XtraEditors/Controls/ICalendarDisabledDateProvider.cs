/*
 * Declares a check that takes a date and a view type and answers whether that date is disabled.
 */
using System;
namespace DevExpress.XtraEditors.Controls {
    public interface ICalendarDisabledDateProvider {
        bool IsDisabledDate(DateTime date, DateEditCalendarViewType view);
    }
}
