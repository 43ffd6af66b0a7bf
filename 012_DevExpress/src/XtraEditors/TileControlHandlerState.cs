/*
 * Lists the Normal, DragMode and MouseScroll handler states, with Normal as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlHandlerState {
        Normal, DragMode, MouseScroll
    }
}
