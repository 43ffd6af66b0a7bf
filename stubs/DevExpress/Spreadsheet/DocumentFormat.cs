// Stand-in for the DevExpress library: DevExpress.Spreadsheet.DocumentFormat.
using System;

namespace DevExpress.Spreadsheet
{
    public enum DocumentFormat { Undefined, Xlsx, Xls, Csv, Text, Xlsm, OpenXml }
}
