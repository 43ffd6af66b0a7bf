// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.SearchMode.
namespace DevExpress.XtraEditors.Controls
{
    public enum SearchMode { OnlyInPopup, AutoComplete, AutoFilter, AutoSearch }
}
