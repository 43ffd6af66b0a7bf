namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists three outcomes on error, Undo, Today and NullDate, with Undo as zero.
    /// </summary>
    public enum DateOnError {
        Undo, Today, NullDate
    }
}
