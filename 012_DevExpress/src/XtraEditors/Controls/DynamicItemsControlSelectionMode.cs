namespace DevExpress.XtraEditors.Controls {
    /// <summary>
    /// Lists four selection modes, from None at zero to Click at three.
    /// </summary>
    public enum DynamicItemsControlSelectionMode {
        None,
        Hover,
        Press,
        Click
    }
}
