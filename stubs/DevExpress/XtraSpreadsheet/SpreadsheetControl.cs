// Stand-in for the DevExpress library: DevExpress.XtraSpreadsheet.SpreadsheetControl.
using System;
using System.Windows.Forms;
using DevExpress.Spreadsheet;

namespace DevExpress.XtraSpreadsheet
{
    public class SpreadsheetControl : Control
    {
        public IWorkbook Document { get; } = new Workbook();
    }
}
