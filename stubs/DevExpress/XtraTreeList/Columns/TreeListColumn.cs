// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Columns.TreeListColumn.
using System.Windows.Forms;

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumn
    {
        public string Name { get; set; } = "";
        public string FieldName { get; set; } = "";
        public int VisibleIndex { get; set; } = -1;
        public int SortIndex { get; set; } = -1;
        public SortOrder SortOrder { get; set; }
        public int Width { get; set; } = 75;
    }
}
