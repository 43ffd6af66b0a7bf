// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsFilter.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// Unlike DevExpress, changes here notify no view.
    /// </summary>
    public class GridOptionsFilter
    {
        public DevExpress.XtraEditors.FilterEditorViewMode DefaultFilterEditorView { get; set; }
        public bool AllowFilterEditor { get; set; } = true;
        public bool AllowColumnMRUFilterList { get; set; } = true;
        public bool AllowMRUFilterList { get; set; } = true;
    }
}
