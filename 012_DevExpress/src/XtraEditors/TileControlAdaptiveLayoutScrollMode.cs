/*
 * Numbers the scroll modes explicitly, with PixelScrolling as zero and ItemScrolling as one.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlAdaptiveLayoutScrollMode {
        PixelScrolling = 0,
        ItemScrolling = 1,
    }
}
