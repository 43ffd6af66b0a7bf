// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsFind.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Setting these raises no change notice, unlike DevExpress, whose options notify the owning
    /// view.
    /// </summary>
    public class GridOptionsFind : DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFind
    {
        public bool AllowFindPanel { get; set; } = true;
        public int FindDelay { get; set; } = 1000;
        public DevExpress.XtraEditors.FindMode FindMode { get; set; } = DevExpress.XtraEditors.FindMode.Default;
        public DevExpress.XtraEditors.FindPanelBehavior Behavior { get; set; }
        public DevExpress.Data.Filtering.FilterCondition Condition { get; set; }
        public DevExpress.Data.Filtering.FindPanelParserKind ParserKind { get; set; }
        public bool HighlightFindResults { get; set; } = true;
        public bool ShowSearchNavButtons { get; set; } = true;
        public bool ShowFindButton { get; set; } = true;
        public bool ShowClearButton { get; set; } = true;
        public bool SearchInPreview { get; set; }
        public string FindFilterColumns { get; set; } = "*";
        public bool ClearFindOnClose { get; set; } = true;
    }
}
