// Stand-in for the DevExpress library: DevExpress.Spreadsheet.Workbook.
using System;
using System.IO;
using System.Linq;

namespace DevExpress.Spreadsheet
{
    /// <summary>A workbook of text sheets; saved as one line a row, cells joined by tabs (the plain part, no file format).</summary>
    public class Workbook : IWorkbook
    {
        public Workbook() { Worksheets.Add(new Worksheet()); }
        public WorksheetCollection Worksheets { get; } = new WorksheetCollection();
        public void SaveDocument(string fileName, DocumentFormat format)
        {
            File.WriteAllLines(fileName, Worksheets.SelectMany(s => s.Cells.Select(r => string.Join(format == DocumentFormat.Csv ? ";" : "\t", r))));
        }
    }
}
