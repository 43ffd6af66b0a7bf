/*
 * Lists the String, List and Enum value types, with String as zero.
 */
namespace DevExpress.XtraEditors {
    public enum TokenEditValueType {
        String,
        List,
        Enum
    }
}
