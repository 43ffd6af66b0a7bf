// Stand-in for the DevExpress library: DevExpress.Spreadsheet.Worksheet.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace DevExpress.Spreadsheet
{
    /// <summary>A sheet of text cells.</summary>
    public class Worksheet
    {
        public string Name { get; set; } = "Sheet1";
        public ColumnCollection Columns { get; } = new ColumnCollection();
        public CellCollection Cells { get; } = new CellCollection();
        /// <summary>Puts the table's rows (after a row of column names when asked) from the given cell on.</summary>
        public void Import(DataTable table, bool addHeader, int firstRowIndex, int firstColumnIndex)
        {
            while (Cells.Count < firstRowIndex) Cells.Add(new List<string>());
            var lead = Enumerable.Repeat("", firstColumnIndex);
            if (addHeader) Cells.Add(lead.Concat(table.Columns.Cast<DataColumn>().Select(c => c.ColumnName)).ToList());
            foreach (DataRow r in table.Rows) Cells.Add(lead.Concat(r.ItemArray.Select(v => Convert.ToString(v))).ToList());
        }
    }
}
