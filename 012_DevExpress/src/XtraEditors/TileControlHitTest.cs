/*
 * Lists six hit-test targets, with Control as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TileControlHitTest {
        Control, Group, GroupCaption, Item, BackArrow, ForwardArrow
    }
}
