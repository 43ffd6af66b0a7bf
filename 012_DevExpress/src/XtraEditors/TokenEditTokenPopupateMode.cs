/*
 * Lists the Default and DisableAutoPopulate modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditTokenPopupateMode {
        Default,
        DisableAutoPopulate,
    }
}
