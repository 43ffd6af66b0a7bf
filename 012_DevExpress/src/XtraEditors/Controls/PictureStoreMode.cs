/*
 * Lists the Default, Image and ByteArray store modes, with Default as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum PictureStoreMode {
        Default,
        Image,
        ByteArray
    }
}
