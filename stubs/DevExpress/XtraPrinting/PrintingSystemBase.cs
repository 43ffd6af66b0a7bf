// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PrintingSystemBase.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;

namespace DevExpress.XtraPrinting
{
    /// <summary>
    /// Holds the document a link made: its text, one line a header, row or footer. SaveDocument writes these lines,
    /// ExportToPdf lays them out as PDF pages (PdfLines), printing sends them to the printer.
    /// </summary>
    public class PrintingSystemBase : Component
    {
        readonly Dictionary<PrintingSystemCommand, CommandVisibility> commands = new Dictionary<PrintingSystemCommand, CommandVisibility>();
        public List<string> Lines { get; } = new List<string>();
        public ExportOptions ExportOptions { get; } = new ExportOptions();
        public event PrintDocumentEventHandler StartPrint;
        public void SetCommandVisibility(PrintingSystemCommand command, CommandVisibility visibility) { commands[command] = visibility; }
        public CommandVisibility GetCommandVisibility(PrintingSystemCommand command) { CommandVisibility v; return commands.TryGetValue(command, out v) ? v : CommandVisibility.All; }
        /// <summary>Reads a document saved by XtraReport.SaveDocument (its printed lines).</summary>
        public void LoadDocument(string filePath) { Lines.Clear(); Lines.AddRange(File.ReadAllLines(filePath)); }
        public void ExportToPdf(string filePath) { ExportToPdf(filePath, null); }
        public void ExportToPdf(string filePath, PdfExportOptions options) { Native.PdfLines.Write(Lines, filePath, options == null ? null : options.DocumentOptions.Title); }
        public void SaveDocument(Stream stream) { var w = new StreamWriter(stream); foreach (var l in Lines) w.WriteLine(l); w.Flush(); }
        public void LoadDocument(Stream stream) { Lines.Clear(); var r = new StreamReader(stream); string l; while ((l = r.ReadLine()) != null) Lines.Add(l); }
        /// <summary>The stand-in renders text lines, not bricks: the document has no pages to walk.</summary>
        public DevExpress.XtraPrinting.Native.PrintingDocument Document { get; } = new DevExpress.XtraPrinting.Native.PrintingDocument();
        public void ExportToPdf(Stream stream) { Native.PdfLines.Write(Lines, stream, null); }
        /// <summary>Raises StartPrint, then prints the lines on the default printer.</summary>
        public void Print()
        {
            using (var doc = new PrintDocument())
            {
                int next = 0;
                doc.PrintPage += (s, e) =>
                {
                    float y = e.MarginBounds.Top, h = System.Windows.Forms.Control.DefaultFont.GetHeight(e.Graphics);
                    while (next < Lines.Count && y + h <= e.MarginBounds.Bottom) { e.Graphics.DrawString(Lines[next++], System.Windows.Forms.Control.DefaultFont, Brushes.Black, e.MarginBounds.Left, y); y += h; }
                    e.HasMorePages = next < Lines.Count;
                };
                StartPrint?.Invoke(this, new PrintDocumentEventArgs(doc));
                doc.Print();
            }
        }
    }
}
