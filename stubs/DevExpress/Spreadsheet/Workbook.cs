// Stand-in for the DevExpress library: DevExpress.Spreadsheet.Workbook.
using System;
using System.IO;
using System.Linq;

namespace DevExpress.Spreadsheet
{
    /// <summary>A workbook of text sheets; saved as one line a row, cells joined by tabs (the plain part, no file format).</summary>
    public class Workbook : IWorkbook, IDisposable
    {
        public Workbook() { Worksheets.Add(new Worksheet()); }
        public WorksheetCollection Worksheets { get; } = new WorksheetCollection();
        /// <summary>Reads the cells of a file that SaveDocument wrote (one row a line, cells split by tab, or ';' for CSV) into the first sheet.</summary>
        public void LoadDocument(string fileName, DocumentFormat format)
        {
            var cells = Worksheets[0].Cells;
            cells.Clear();
            foreach (var line in File.ReadAllLines(fileName)) cells.Add(line.Split(format == DocumentFormat.Csv ? ';' : '\t').ToList());
        }
        public void Dispose() { }
        public void SaveDocument(string fileName, DocumentFormat format)
        {
            File.WriteAllLines(fileName, Worksheets.SelectMany(s => s.Cells.Select(r => string.Join(format == DocumentFormat.Csv ? ";" : "\t", r))));
        }
    }
}
