/*
 * Lists eight content animations, from Default at zero to RandomSegmentedFade at seven.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemContentAnimationType {
        Default,
        ScrollTop,
        ScrollDown,
        ScrollLeft,
        ScrollRight,
        Fade,
        SegmentedFade,
        RandomSegmentedFade,
    }
}
