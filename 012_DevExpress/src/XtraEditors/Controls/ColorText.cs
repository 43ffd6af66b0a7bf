namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists two color text forms, Integer and Native, with Integer as zero.
    /// </summary>
    public enum ColorText {
        Integer,
        Native
    };
}
