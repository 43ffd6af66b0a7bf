// Stand-in for the DevExpress library: DevExpress.Spreadsheet cell collection (Worksheet.Cells).
using System.Collections.Generic;

namespace DevExpress.Spreadsheet
{
    /// <summary>The text cells of a sheet, row by row; a cell is also reached by its A1 reference ("B3": column 2, row 3).</summary>
    public class CellCollection : List<List<string>>
    {
        public Cell this[string reference]
        {
            get
            {
                int i = 0, col = 0;
                string r = (reference ?? "").Trim().ToUpperInvariant();
                while (i < r.Length && r[i] >= 'A' && r[i] <= 'Z') { col = col * 26 + (r[i] - 'A' + 1); i++; }
                int row = int.Parse(r.Substring(i));
                return new Cell(this, row - 1, col - 1);
            }
        }
    }
}
