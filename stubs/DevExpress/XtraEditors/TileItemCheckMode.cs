// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemCheckMode.
namespace DevExpress.XtraEditors
{
    public enum TileItemCheckMode { None, Single, Multiple }
}
