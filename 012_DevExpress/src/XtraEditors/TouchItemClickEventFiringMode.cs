/*
 * Lists the Immediate and Deferred firing modes, with Immediate as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TouchItemClickEventFiringMode {
        Immediate,
        Deferred
    }
}
