/*
 * Numbers the layout modes explicitly, with Standard as zero and Adaptive as one.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlLayoutMode {
        Standard = 0,
        Adaptive = 1,
    }
}
