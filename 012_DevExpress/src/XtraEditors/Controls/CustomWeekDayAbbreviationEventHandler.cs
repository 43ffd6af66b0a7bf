namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Declares the handler delegate that takes a sender and a CustomWeekDayAbbreviationEventArgs.
    /// </summary>
    public delegate void CustomWeekDayAbbreviationEventHandler(object sender, CustomWeekDayAbbreviationEventArgs e);
}
