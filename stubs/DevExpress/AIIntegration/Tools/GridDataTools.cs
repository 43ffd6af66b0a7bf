// Stand-in for the DevExpress library: DevExpress.AIIntegration.Tools.GridDataTools.
using System.ComponentModel;
using System.Linq;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.AIIntegration.Tools
{
    /// <summary>The tools a model calls on a grid view: sort, group and filter by a column, clear them.</summary>
    public class GridDataTools
    {
        readonly AIToolsContext context;
        public GridDataTools(AIToolsContext context) { this.context = context; }

        /// <summary>The model's tool calls may come on another thread: the grid is changed on its own.</summary>
        static string OnGrid(GridView view, System.Func<string> change)
        {
            var control = view.GridControl as System.Windows.Forms.Control;
            if (control != null && control.InvokeRequired) return (string)control.Invoke(change);
            return change();
        }

        GridColumn Column(GridView view, string column)
        {
            var c = view.Columns.FirstOrDefault(x => string.Equals(x.FieldName, column, System.StringComparison.OrdinalIgnoreCase))
                 ?? view.Columns.FirstOrDefault(x => string.Equals(x.GetCaption(), column, System.StringComparison.OrdinalIgnoreCase));
            if (c == null) throw new System.ArgumentException("No column '" + column + "'. Columns: " + string.Join(", ", view.Columns.Select(x => x.FieldName + " (" + x.GetCaption() + ")")));
            return c;
        }

        [Description("Lists the columns of the grid: field name and caption.")]
        public string GetColumns(string target_identifier)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            return string.Join("\n", view.Columns.Select(x => x.FieldName + " (" + x.GetCaption() + ")"));
        }

        [Description("Sorts the grid by one column (field name or caption), ascending or descending; other sortings are cleared.")]
        public string SortByColumn(string target_identifier, string column, bool descending)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            var c = Column(view, column);
            return OnGrid(view, () =>
            {
                view.BeginUpdate();
                foreach (var x in view.Columns) if (x != c && x.GroupIndex < 0) x.SortOrder = DevExpress.Data.ColumnSortOrder.None;
                c.SortOrder = descending ? DevExpress.Data.ColumnSortOrder.Descending : DevExpress.Data.ColumnSortOrder.Ascending;
                view.EndUpdate();
                return "Sorted by " + c.FieldName;
            });
        }

        [Description("Groups the grid by one more column (field name or caption).")]
        public string GroupByColumn(string target_identifier, string column)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            var c = Column(view, column);
            return OnGrid(view, () => { if (c.GroupIndex < 0) c.GroupIndex = view.GroupedColumns.Count; return "Grouped by " + c.FieldName; });
        }

        [Description("Removes all grouping from the grid.")]
        public string ClearGrouping(string target_identifier)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            return OnGrid(view, () => { view.ClearGrouping(); return "Grouping cleared"; });
        }

        [Description("Filters the grid with a criteria expression over the field names, e.g. [Qty] > 20 And [Name] = 'abc'.")]
        public string FilterGrid(string target_identifier, string criteria)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            return OnGrid(view, () => { view.ActiveFilterString = criteria; return "Filter: " + view.ActiveFilterString; });
        }

        [Description("Removes all filters from the grid.")]
        public string ClearFilter(string target_identifier)
        {
            var view = context.GetTarget<GridView>(target_identifier);
            return OnGrid(view, () => { view.ClearColumnsFilter(); return "Filter cleared"; });
        }
    }
}
