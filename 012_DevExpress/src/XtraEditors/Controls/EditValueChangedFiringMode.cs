namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists the Default and Buffered firing modes, with Default as zero.
    /// </summary>
    public enum EditValueChangedFiringMode {
        Default,
        Buffered
    }
}
