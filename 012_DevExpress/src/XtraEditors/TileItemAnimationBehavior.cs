/*
 * Numbers the animation behaviors explicitly, with Simple as zero and HoldEnd as one.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemAnimationBehavior {
        Simple = 0,
        HoldEnd = 1
    }
}
