/*
 * Lists the Default, Regular and Outlook drop-down modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditDropDownShowMode {
        Default,
        Regular,
        Outlook
    }
}
