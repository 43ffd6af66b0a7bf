// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsMenu.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Unlike DevExpress, changing an option here notifies no view.
    /// </summary>
    public class GridOptionsMenu
    {
        public bool ShowAutoFilterRowItem { get; set; } = true;
        public bool ShowSplitItem { get; set; } = true;
        public bool ShowConditionalFormattingItem { get; set; }
        public bool EnableGroupRowMenu { get; set; } = true;
        public bool EnableColumnMenu { get; set; } = true;
        public bool EnableFooterMenu { get; set; } = true;
        public bool EnableGroupPanelMenu { get; set; } = true;
        public bool ShowFooterItem { get; set; }
        public bool ShowGroupSummaryEditorItem { get; set; }
        public bool ShowGroupSortSummaryItems { get; set; } = true;
    }
}
