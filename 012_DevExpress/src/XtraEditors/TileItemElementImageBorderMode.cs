/*
 * Numbers the image border modes explicitly: Default is zero, None one and SingleBorder two.
 */
namespace DevExpress.XtraEditors {
    public enum TileItemElementImageBorderMode {
        Default = 0,
        None = 1,
        SingleBorder = 2
    }
}
