/*
 * Lists the AddNew and Internal reasons for adding an item, with AddNew as zero.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum MRUItemAddReason {
        AddNew,
        Internal
    }
}
