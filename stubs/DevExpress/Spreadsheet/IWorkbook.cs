// Stand-in for the DevExpress library: DevExpress.Spreadsheet.IWorkbook.
using System;

namespace DevExpress.Spreadsheet
{
    /// <summary>
    /// A subset: the library's interface has many more members.
    /// </summary>
    public interface IWorkbook
    {
        WorksheetCollection Worksheets { get; }
        void SaveDocument(string fileName, DocumentFormat format);
        void SaveDocument(System.IO.Stream stream, DocumentFormat format);
        void LoadDocument(byte[] buffer, DocumentFormat format);
        void LoadDocument(System.IO.Stream stream, DocumentFormat format);
    }
}
