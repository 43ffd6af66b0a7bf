// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridFormatRule.
namespace DevExpress.XtraGrid
{
    /// <summary>A conditional format of a grid view: the column it tests, whether the whole row takes the format, and the rule.</summary>
    public class GridFormatRule
    {
        public string Name { get; set; }
        public DevExpress.XtraGrid.Columns.GridColumn Column { get; set; }
        public bool ApplyToRow { get; set; }
        public object Rule { get; set; }
        public override string ToString() { return (Column == null ? "" : Column.FieldName + ": ") + Rule; }
    }
}
