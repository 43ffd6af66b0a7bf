// Stand-in for the DevExpress library: DevExpress.XtraEditors.FindMode.
namespace DevExpress.XtraEditors
{
    public enum FindMode { Default, Always, FindClick }
}
