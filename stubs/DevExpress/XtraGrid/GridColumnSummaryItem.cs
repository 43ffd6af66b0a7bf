// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridColumnSummaryItem.
using System;
using System.Linq;
using DevExpress.Data;
using DevExpress.XtraGrid.Columns;

namespace DevExpress.XtraGrid
{
    public class GridColumnSummaryItem : GridSummaryItem
    {
        public GridColumnSummaryItem() { }
        public GridColumnSummaryItem(SummaryItemType summaryType, string fieldName, string displayFormat)
            : base(summaryType, fieldName, displayFormat) { }
        /// <summary>The column whose footer shows the item (set when read through GridColumn.SummaryItem).</summary>
        internal GridColumn Column { get; set; }
        /// <summary>The summary over the rows of the column's view: Sum, Min, Max, Count or Average of the non-empty values
        /// (Nothing without a view, or for Custom and None).</summary>
        public object SummaryValue
        {
            get
            {
                var view = Column == null ? null : Column.View;
                if (view == null) return null;
                string fieldName = string.IsNullOrEmpty(FieldName) ? Column.FieldName : FieldName;
                var values = Enumerable.Range(0, view.RowCount).Select(i => view.GetRowCellValue(i, fieldName))
                    .Where(v => v != null && !(v is DBNull)).ToList();
                if (SummaryType == SummaryItemType.Count) return values.Count;
                var numbers = values.Select(v => Convert.ToDecimal(v)).ToList();
                switch (SummaryType)
                {
                    case SummaryItemType.Sum: return numbers.Sum();
                    case SummaryItemType.Min: return numbers.Count == 0 ? (object)null : numbers.Min();
                    case SummaryItemType.Max: return numbers.Count == 0 ? (object)null : numbers.Max();
                    case SummaryItemType.Average: return numbers.Count == 0 ? (object)null : numbers.Average();
                    default: return null;
                }
            }
        }
    }
}
