// Stand-in for the DevExpress library: DevExpress.Spreadsheet.Cell.
using System.Collections.Generic;

namespace DevExpress.Spreadsheet
{
    /// <summary>One cell of a sheet (row and column from 0).</summary>
    public class Cell
    {
        readonly CellCollection cells;
        public Cell(CellCollection cells, int rowIndex, int columnIndex) { this.cells = cells; RowIndex = rowIndex; ColumnIndex = columnIndex; }
        public int RowIndex { get; }
        public int ColumnIndex { get; }
        /// <summary>The cell's text ("" when it is empty).</summary>
        public string DisplayText { get { return RowIndex < cells.Count && ColumnIndex < cells[RowIndex].Count ? cells[RowIndex][ColumnIndex] : ""; } }
        /// <summary>Sets the cell's text, filling the rows and cells before it.</summary>
        public void SetValueFromText(string text)
        {
            while (cells.Count <= RowIndex) cells.Add(new List<string>());
            var row = cells[RowIndex];
            while (row.Count <= ColumnIndex) row.Add("");
            row[ColumnIndex] = text ?? "";
        }
    }
}
