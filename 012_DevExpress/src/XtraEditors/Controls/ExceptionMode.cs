namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists four exception modes, with DisplayError as zero and therefore the default value.
    /// </summary>
    public enum ExceptionMode {
        DisplayError,
        ThrowException,
        NoAction,
        Ignore
    }
}
