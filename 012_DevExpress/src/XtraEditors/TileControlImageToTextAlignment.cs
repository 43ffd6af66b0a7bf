/*
 * Lists six image-to-text alignments, with Default as zero and None as one.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlImageToTextAlignment {
        Default, None, Top, Left, Right, Bottom
    }
}
