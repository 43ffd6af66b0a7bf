/*
 * Declares a check that takes a date and a view type and answers whether that date is special.
 */
using System;
namespace DevExpress.XtraEditors.Controls {
    public interface ICalendarSpecialDateProvider {
        bool IsSpecialDate(DateTime date, DateEditCalendarViewType view);
    }
}
