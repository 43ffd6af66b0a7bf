/*
 * Lists nine grid alignments from TopLeft to BottomRight, numbered one to nine, between Default at
 * zero and Manual at ten.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemContentAlignment {
        Default,
        TopLeft,
        TopCenter,
        TopRight,
        MiddleLeft,
        MiddleCenter,
        MiddleRight,
        BottomLeft,
        BottomCenter,
        BottomRight,
        Manual,
    }
}
