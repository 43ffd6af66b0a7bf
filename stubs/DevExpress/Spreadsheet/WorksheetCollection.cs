// Stand-in for the DevExpress library: DevExpress.Spreadsheet.WorksheetCollection.
using System;

namespace DevExpress.Spreadsheet
{
    public class WorksheetCollection : System.Collections.ObjectModel.Collection<Worksheet>
    {
    }
}
