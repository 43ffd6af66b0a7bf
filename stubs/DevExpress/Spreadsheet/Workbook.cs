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
        /// <summary>Writes the rows as SaveDocument(fileName) does, into the stream (left open).</summary>
        public void SaveDocument(Stream stream, DocumentFormat format)
        {
            var w = new StreamWriter(stream, new System.Text.UTF8Encoding(false));
            foreach (var r in Worksheets.SelectMany(s => s.Cells)) w.WriteLine(string.Join(format == DocumentFormat.Csv ? ";" : "\t", r));
            w.Flush();
        }
        /// <summary>Reads rows as SaveDocument writes them (lines, cells split at tabs, or at ';' for Csv) into one sheet.</summary>
        public void LoadDocument(Stream stream, DocumentFormat format)
        {
            var sheet = new Worksheet();
            using (var r = new StreamReader(stream, System.Text.Encoding.UTF8, true, 1024, true))
            {
                string line;
                while ((line = r.ReadLine()) != null) sheet.Cells.Add(line.Split(format == DocumentFormat.Csv ? ';' : '\t').ToList());
            }
            Worksheets.Clear();
            Worksheets.Add(sheet);
        }
        public void LoadDocument(byte[] buffer, DocumentFormat format)
        {
            using (var ms = new MemoryStream(buffer ?? new byte[0])) LoadDocument(ms, format);
        }
    }
}
