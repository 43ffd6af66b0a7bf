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
        public string Caption { get; set; } = "";
        public bool Visible { get; set; } = true;
        public int MinWidth { get; set; }
        public string SummaryFooterStrFormat { get; set; } = "";
        public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }
        public TreeListOptionsColumn OptionsColumn { get; } = new TreeListOptionsColumn();
        public DevExpress.XtraTreeList.Data.UnboundColumnType UnboundType { get; set; }
    }
}
