namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists two detail levels, with Minimum as zero and Full as one.
    /// </summary>
    public enum DetailLevel {
        Minimum, Full
    }
}
