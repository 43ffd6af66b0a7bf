namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists the Sorting and AutoSearch header click modes, with Sorting as zero.
    /// </summary>
    public enum HeaderClickMode {
        Sorting,
        AutoSearch
    }
}
