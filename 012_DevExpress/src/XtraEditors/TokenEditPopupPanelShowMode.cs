/*
 * Lists the Default and ShowOnTokenMouseHover panel modes, with Default as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditPopupPanelShowMode {
        Default,
        ShowOnTokenMouseHover,
    }
}
