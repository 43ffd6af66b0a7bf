// Stand-in for the DevExpress library: DevExpress.Spreadsheet.IWorkbook.
using System;

namespace DevExpress.Spreadsheet
{
    public interface IWorkbook
    {
        WorksheetCollection Worksheets { get; }
        void SaveDocument(string fileName, DocumentFormat format);
    }
}
