/*
 * Lists five scroll modes, with Default as zero and None as four.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlScrollMode {
        Default,
        ScrollBar,
        ScrollButtons,
        TouchScrollBar,
        None,
    }
}
