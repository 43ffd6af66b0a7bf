// Stand-in for the DevExpress library: DevExpress.Spreadsheet.ColumnCollection.
using System;

namespace DevExpress.Spreadsheet
{
    public class ColumnCollection
    {
        /// <summary>Widths are not kept by the stand-in.</summary>
        public void AutoFit(int first, int last) { }
    }
}
