// Stand-in for the DevExpress library: DevExpress.XtraEditors.HotTrackSelectMode.
namespace DevExpress.XtraEditors
{
    public enum HotTrackSelectMode { SelectItemOnHotTrack, SelectItemOnHotTrackEx, SelectItemOnClick }
}
