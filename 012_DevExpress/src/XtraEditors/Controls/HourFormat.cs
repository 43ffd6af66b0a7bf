namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists the Default, Hour12 and Hour24 formats, with Default as zero.
    /// </summary>
    public enum HourFormat {
        Default, Hour12, Hour24
    }
}
