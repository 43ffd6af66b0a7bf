// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.PictureStoreMode.
namespace DevExpress.XtraEditors.Controls
{
    public enum PictureStoreMode { Default, Image, ByteArray }
}
