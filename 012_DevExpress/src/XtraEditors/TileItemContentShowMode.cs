/*
 * Numbers the show modes explicitly: Default is zero, Always one and Hover two.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemContentShowMode {
        Default = 0,
        Always = 1,
        Hover = 2
    }
}
