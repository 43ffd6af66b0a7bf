/*
 * Lists five touch hit targets, with None as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TouchHitTest {
        None,
        MinThumb,
        MaxThumb,
        Content,
        RangeBox
    }
}
