/*
 * Static helpers used when editing a table layout's spans and its row and column definitions.
 * Spans are compared by mapping grid indices to rectangles. Star definitions can be rewritten from
 * the measured bounds held in an item's view info.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace DevExpress.XtraEditors.TableLayout;

public class TableLayoutHelper {
    private const int defaultDefinitionLength = 40;
    /// <summary>
    /// The first cell is taken as the top-left corner and the last as the bottom-right, so cells
    /// are expected in reading order. Cells from (row 1, column 2) to (row 3, column 4) give column
    /// 2, row 1, three columns by three rows. A last cell before the first still yields a span of
    /// 1.
    /// </summary>
    public static TableSpan CreateSpan(List<TableCell> cells) {
        if(cells == null || cells.Count == 0) {
            return null;
        }

        int fromRow = cells[0].Row;
        int fromCol = cells[0].Column;
        int toRow = cells[cells.Count - 1].Row;
        int toCol = cells[cells.Count - 1].Column;

        TableSpan result = new TableSpan();

        result.ColumnIndex = fromCol;

        result.RowIndex = fromRow;

        result.ColumnSpan = System.Math.Max(1, toCol - fromCol + 1);

        result.RowSpan = System.Math.Max(1, toRow - fromRow + 1);

        return result;
    }

    public static void RemoveIntersectedSpans(TableSpanCollection spans, TableSpan newSpan) {
        if(spans == null || newSpan == null) {
            return;
        }

        Rectangle newSpanRect = TableLayoutHelper.RectFromSpan(newSpan);
        // Spans are collected first and removed afterwards, so the collection is not changed while
        // it is being enumerated.
        List<TableSpan> spansToRemove = new List<TableSpan>();
        foreach(TableSpan span in spans) {
            if(RectFromSpan(span).IntersectsWith(newSpanRect)) {
                spansToRemove.Add(span);
            }
        }
        foreach(TableSpan span in spansToRemove) {
            spans.Remove(span);
        }
    }

    public static Rectangle RectFromSpan(TableSpan span) {
        // Scaling by 10 keeps neighbouring spans edge to edge, and Rectangle.IntersectsWith does
        // not count shared edges. A span at column 0 with span 2 ends at 20, where a span at
        // column 2 starts, so the two do not intersect.
        int dummySize = 10; //если в дальнейшем делать обрезку пересекающихся спанов, то сам размер не играет роли - важно только растояние между ними
        return new Rectangle(span.ColumnIndex * dummySize, span.RowIndex * dummySize, span.ColumnSpan * dummySize, span.RowSpan * dummySize);
    }

    public static BaseTableDefinition GetColumnNextTo(TableColumnDefinitionCollection collection, BaseTableDefinition target) {
        // IndexOf gives -1 for a definition not in the collection, which becomes 0 and returns the
        // first definition if there is one. The last definition yields null.
        int newIndex = ((System.Collections.IList)collection).IndexOf(target);
        newIndex += 1;
        if(collection.Count > newIndex) {
            return collection[newIndex];
        }
        return null;
    }

    public static BaseTableDefinition GetRowNextTo(TableRowDefinitionCollection collection, BaseTableDefinition target) {
        // Same index rule as for columns.
        int newIndex = ((System.Collections.IList)collection).IndexOf(target);
        newIndex += 1;
        if(collection.Count > newIndex) {
            return collection[newIndex];
        }
        return null;
    }

    public static void EnsureNewDefinitionVisibility(IEnumerable<BaseTableDefinition> collection, BaseTableDefinition newDefinition) {
        var starColumns = collection.Where((x) => {
            return x.Length.Type == TableDefinitionLengthType.Star;
        });
        // This holds when every star definition has value 1, and also when there are no star
        // definitions. Only otherwise is the new definition given the default length of 40.
        bool allStarsAreZeroLength = starColumns.All((x) => {
            return x.Length.Value == 1;
        });
        if(!allStarsAreZeroLength) {
            newDefinition.Length.Value = defaultDefinitionLength;
        }
    }

    public static void ConvertStarColumnsToPixels(ITableLayoutOwner tableOwner, TileItemViewInfo itemInfo, TableColumnDefinition column) {
        if(tableOwner == null || itemInfo == null) {
            return;
        }
        var starColumns = tableOwner.Columns.Where((x) => {
            return x.Length.Type == TableDefinitionLengthType.Star;
        });
        // The given column is added even if it is not a star column, so its value is also replaced
        // by its measured width. A star column passed in is visited twice with the same result.
        // Only Length.Value changes, not the type.
        starColumns = starColumns.Concat(new List<TableColumnDefinition>() { column });
        foreach(var starColumn in starColumns) {
            TableColumnInfo colInfo = itemInfo.ColumnDefInfos[starColumn];
            starColumn.Length.Value = colInfo.Bounds.Width;
        }
    }
    public static void ConvertStarRowsToPixels(ITableLayoutOwner tableOwner, TileItemViewInfo itemInfo, TableRowDefinition row) {
        if(tableOwner == null || itemInfo == null) {
            return;
        }
        var starRows = tableOwner.Rows.Where((x) => {
            return x.Length.Type == TableDefinitionLengthType.Star;
        });
        // Works as for columns, using measured heights instead of widths.
        starRows = starRows.Concat(new List<TableRowDefinition>() { row });
        foreach(var starRow in starRows) {
            TableRowInfo colInfo = itemInfo.RowDefInfos[starRow];
            starRow.Length.Value = colInfo.Bounds.Height;
        }
    }
}
