// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.SmallChangeUseMode.
namespace DevExpress.XtraEditors.Repository
{
    public enum SmallChangeUseMode { Default, ArrowKeys, ArrowKeysAndMouse }
}
