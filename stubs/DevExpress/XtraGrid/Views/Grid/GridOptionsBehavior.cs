// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior.
namespace DevExpress.XtraGrid.Views.Grid
{
    /// <summary>
    /// These are auto-properties only: unlike DevExpress, changing an option here notifies nothing.
    /// </summary>
    public class GridOptionsBehavior : DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior
    {
        public bool FocusLeaveOnTab { get; set; }
        /// <summary>Whether an edited row moves to its sorted place at once (kept).</summary>
        public bool ImmediateUpdateRowPosition { get; set; } = true;
        public bool AllowIncrementalSearch { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowFixedGroups { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowPixelScrolling { get; set; }
        public bool AutoExpandAllGroups { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowSmoothScrolling { get; set; }
        public bool ReadOnly { get; set; }
        public bool AllowAddRows { get; set; } = true;
        public bool AllowDeleteRows { get; set; } = true;
        public GridEditingMode EditingMode { get; set; }
    }
}
