/*
 * Lists five search modes, with OnlyInPopup as zero and therefore the default.
 */
namespace DevExpress.XtraEditors.Controls {
    public enum SearchMode {
        OnlyInPopup,
        AutoComplete,
        AutoFilter,
        AutoSuggest,
        AutoSearch
    }
}
