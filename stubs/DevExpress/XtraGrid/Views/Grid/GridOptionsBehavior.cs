// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsBehavior
    {
        public bool FocusLeaveOnTab { get; set; }
        /// <summary>Whether an edited row moves to its sorted place at once (kept).</summary>
        public bool ImmediateUpdateRowPosition { get; set; } = true;
        public bool AllowIncrementalSearch { get; set; }
        public bool Editable { get; set; } = true;
        public DevExpress.Utils.DefaultBoolean AllowFixedGroups { get; set; }
        public DevExpress.Utils.DefaultBoolean AllowPixelScrolling { get; set; }
        public bool AutoExpandAllGroups { get; set; }
        public bool ReadOnly { get; set; }
        public bool AllowAddRows { get; set; } = true;
        public bool AllowDeleteRows { get; set; } = true;
        public GridEditingMode EditingMode { get; set; }
    }
}
