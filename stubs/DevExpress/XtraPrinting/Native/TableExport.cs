// Stand-in for the DevExpress library: the data exports of a view (DevExpress.XtraPrinting's and DevExpress.Export's
// writers), handing on to DocumentFormat.OpenXml (XLSX), NPOI (XLS) and PDFsharp (PDF, through PdfLines).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace DevExpress.XtraPrinting.Native
{
    /// <summary>A view's table (column captions, then each row's values and display texts) written in a file format:
    /// numbers stay numbers in XLS and XLSX, the other cells hold the display texts.</summary>
    internal class TableExport
    {
        readonly string[] captions;
        readonly List<object[]> values;
        readonly List<string[]> texts;

        public TableExport(string[] captions, List<object[]> values, List<string[]> texts)
        {
            this.captions = captions; this.values = values; this.texts = texts;
        }

        /// <summary>
        /// Only these seven numeric types become number cells here, so a DateTime goes out as its
        /// display text, unlike DevExpress's data-aware XLS and XLSX export, which keeps dates as
        /// date cells.
        /// </summary>
        static bool IsNumber(object v) { return v is int || v is long || v is short || v is decimal || v is double || v is float || v is byte; }

        IEnumerable<string[]> AllTexts { get { yield return captions; foreach (var t in texts) yield return t; } }

        public void Text(string path, string separator)
        {
            File.WriteAllLines(path, AllTexts.Select(r => string.Join(separator, r)), Encoding.UTF8);
        }

        /// <summary>Separated values; a cell holding the separator, a quote or a line break is quoted.</summary>
        public void Csv(string path, string separator)
        {
            Func<string, string> q = s => s.Contains(separator) || s.Contains("\"") || s.Contains("\n") ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;
            File.WriteAllLines(path, AllTexts.Select(r => string.Join(separator, r.Select(q))), Encoding.UTF8);
        }

        public string HtmlPage()
        {
            // The page is a bare bordered table with a fixed title, unlike DevExpress's HTML
            // export, which also carries the cells' appearance such as fonts and colours.
            var sb = new StringBuilder("<!DOCTYPE html>\r\n<html><head><meta charset=\"utf-8\"><title>Export</title></head><body>\r\n<table border=\"1\" cellspacing=\"0\">\r\n");
            sb.Append("<tr>").Append(string.Concat(captions.Select(c => "<th>" + Encode(c) + "</th>"))).Append("</tr>\r\n");
            foreach (var r in texts) sb.Append("<tr>").Append(string.Concat(r.Select(c => "<td>" + Encode(c) + "</td>"))).Append("</tr>\r\n");
            return sb.Append("</table>\r\n</body></html>\r\n").ToString();
        }

        static string Encode(string s) { return (s ?? "").Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("\"", "&quot;"); }

        public void Html(string path) { File.WriteAllText(path, HtmlPage(), new UTF8Encoding(false)); }

        /// <summary>The HTML page as a MIME web archive (multipart/related with the page as its one part).</summary>
        public void Mht(string path)
        {
            var boundary = "----=_NextPart_" + Guid.NewGuid().ToString("N");
            var body = Convert.ToBase64String(Encoding.UTF8.GetBytes(HtmlPage()), Base64FormattingOptions.InsertLineBreaks);
            File.WriteAllText(path, "MIME-Version: 1.0\r\nContent-Type: multipart/related; boundary=\"" + boundary + "\"; type=\"text/html\"\r\n\r\n"
                + "--" + boundary + "\r\nContent-Type: text/html; charset=\"utf-8\"\r\nContent-Transfer-Encoding: base64\r\nContent-Location: file:///index.html\r\n\r\n"
                + body + "\r\n\r\n--" + boundary + "--\r\n", Encoding.ASCII);
        }

        /// <summary>An RTF table, one row a line of the view.</summary>
        public void Rtf(string path)
        {
            Func<string, string> esc = s =>
            {
                var b = new StringBuilder();
                foreach (var ch in s ?? "")
                    if (ch == '\\' || ch == '{' || ch == '}') b.Append('\\').Append(ch);
                    else if (ch == '\n') b.Append("\\line ");
                    else if (ch == '\r') continue;
                    else if (ch > 127) b.Append("\\u").Append((int)(short)ch).Append('?');
                    else b.Append(ch);
                return b.ToString();
            };
            // Columns share 9000 twips evenly here, whatever their content; DevExpress sizes them
            // from the view's column widths.
            int width = 9000 / Math.Max(1, captions.Length);
            var sb = new StringBuilder("{\\rtf1\\ansi\\deff0{\\fonttbl{\\f0 Arial;}}\\fs18\r\n");
            bool header = true;
            foreach (var r in AllTexts)
            {
                sb.Append("\\trowd");
                for (int i = 1; i <= r.Length; i++) sb.Append("\\clbrdrt\\brdrs\\clbrdrl\\brdrs\\clbrdrb\\brdrs\\clbrdrr\\brdrs\\cellx").Append(i * width);
                foreach (var c in r) sb.Append("\\pard\\intbl").Append(header ? "\\b " : " ").Append(esc(c)).Append(header ? "\\b0" : "").Append("\\cell");
                sb.Append("\\row\r\n");
                header = false;
            }
            File.WriteAllText(path, sb.Append("}\r\n").ToString(), Encoding.ASCII);
        }

        public void Xlsx(string path, string sheetName)
        {
            using (var doc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Create(path, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook))
            {
                var book = doc.AddWorkbookPart();
                book.Workbook = new DocumentFormat.OpenXml.Spreadsheet.Workbook();
                var sheetPart = book.AddNewPart<DocumentFormat.OpenXml.Packaging.WorksheetPart>();
                var data = new DocumentFormat.OpenXml.Spreadsheet.SheetData();
                data.Append(XlsxRow(captions.Select(c => (object)c).ToArray(), captions));
                for (int r = 0; r < texts.Count; r++) data.Append(XlsxRow(values[r], texts[r]));
                sheetPart.Worksheet = new DocumentFormat.OpenXml.Spreadsheet.Worksheet(data);
                var sheets = book.Workbook.AppendChild(new DocumentFormat.OpenXml.Spreadsheet.Sheets());
                sheets.Append(new DocumentFormat.OpenXml.Spreadsheet.Sheet { Id = book.GetIdOfPart(sheetPart), SheetId = 1, Name = SheetName(sheetName) });
                book.Workbook.Save();
            }
        }

        static DocumentFormat.OpenXml.Spreadsheet.Row XlsxRow(object[] values, string[] texts)
        {
            var row = new DocumentFormat.OpenXml.Spreadsheet.Row();
            for (int i = 0; i < texts.Length; i++)
            {
                var cell = new DocumentFormat.OpenXml.Spreadsheet.Cell();
                if (IsNumber(values[i]))
                {
                    cell.DataType = DocumentFormat.OpenXml.Spreadsheet.CellValues.Number;
                    cell.CellValue = new DocumentFormat.OpenXml.Spreadsheet.CellValue(Convert.ToString(values[i], System.Globalization.CultureInfo.InvariantCulture));
                }
                else
                {
                    cell.DataType = DocumentFormat.OpenXml.Spreadsheet.CellValues.InlineString;
                    cell.InlineString = new DocumentFormat.OpenXml.Spreadsheet.InlineString(new DocumentFormat.OpenXml.Spreadsheet.Text(texts[i] ?? ""));
                }
                row.Append(cell);
            }
            return row;
        }

        public void Xls(string path, string sheetName)
        {
            var book = new NPOI.HSSF.UserModel.HSSFWorkbook();
            var sheet = book.CreateSheet(SheetName(sheetName));
            var head = sheet.CreateRow(0);
            for (int i = 0; i < captions.Length; i++) head.CreateCell(i).SetCellValue(captions[i]);
            for (int r = 0; r < texts.Count; r++)
            {
                var row = sheet.CreateRow(r + 1);
                for (int i = 0; i < texts[r].Length; i++)
                    if (IsNumber(values[r][i])) row.CreateCell(i).SetCellValue(Convert.ToDouble(values[r][i]));
                    else row.CreateCell(i).SetCellValue(texts[r][i] ?? "");
            }
            using (var f = File.Create(path)) book.Write(f);
        }

        /// <summary>A sheet name as the formats allow it: at most 31 characters, none of : \ / ? * [ ].</summary>
        static string SheetName(string name)
        {
            if (string.IsNullOrEmpty(name)) return "Sheet1";
            foreach (var ch in ":\\/?*[]") name = name.Replace(ch, '_');
            return name.Length > 31 ? name.Substring(0, 31) : name;
        }
    }
}
