/*
 * Lists three best-fit modes, with None as the zero default.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum BestFitMode { None, BestFit, BestFitResizePopup }
}
