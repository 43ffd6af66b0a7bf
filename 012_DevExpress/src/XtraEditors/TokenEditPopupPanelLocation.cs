/*
 * Lists four popup panel locations, from Default at zero to OnMouseCursor at three.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditPopupPanelLocation {
        Default,
        AboveToken,
        BelowToken,
        OnMouseCursor,
    }
}
