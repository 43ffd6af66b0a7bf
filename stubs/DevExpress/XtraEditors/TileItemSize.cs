// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemSize.
namespace DevExpress.XtraEditors
{
    public enum TileItemSize { Default, Small, Medium, Wide, Large }
}
