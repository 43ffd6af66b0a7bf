namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists two switch objects, MonthCaption and YearCaption, with MonthCaption as zero.
    /// </summary>
    public enum DateEditCalendarSwitchObject {
        MonthCaption, YearCaption
    }
}
