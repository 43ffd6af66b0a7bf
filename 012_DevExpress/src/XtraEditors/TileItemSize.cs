/*
 * Lists five tile sizes, from Default at zero to Large at four.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemSize {
        Default, Small, Medium, Wide, Large
    }
}
