/*
 * Numbers the check modes explicitly: None is zero, Single one and Multiple two.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemCheckMode {
        None = 0,
        Single = 1,
        Multiple = 2
    }
}
