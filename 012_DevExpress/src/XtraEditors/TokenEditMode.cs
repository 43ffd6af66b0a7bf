/*
 * Lists the Default, TokenList and Manual edit modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditMode {
        Default,
        TokenList,
        Manual,
    }
}
