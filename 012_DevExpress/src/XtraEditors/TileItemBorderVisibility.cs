/*
 * Numbers the border visibility values explicitly: Auto is zero, Always one and Never two.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemBorderVisibility {
        Auto = 0,
        Always = 1,
        Never = 2
    }
}
