// Stand-in for the DevExpress library: DevExpress.Export.ExportType.
using System;

namespace DevExpress.Export
{
    public enum ExportType { Default, DataAware, WYSIWYG }
}
