// Stand-in for the DevExpress library: DevExpress.XtraWaitForm.ShowFormOnTopMode.
namespace DevExpress.XtraWaitForm
{
    public enum ShowFormOnTopMode { Default, AboveParent, AboveAll, ObsoleteTopMost }
}
