// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Columns.TreeListColumn.
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraTreeList.Columns
{
    /// <summary>A column of a TreeList: its field, caption, place among the visible columns, width and editor.</summary>
    public class TreeListColumn
    {
        int visibleIndex = -1;
        string caption = "";

        public TreeList TreeList { get; internal set; }
        public string Name { get; set; } = "";
        public string FieldName { get; set; } = "";
        public string Caption { get { return caption; } set { caption = value ?? ""; } }
        public string GetCaption() { return caption != "" ? caption : FieldName; }
        public string ToolTip { get; set; } = "";
        public object Tag { get; set; }
        public int AbsoluteIndex { get { return TreeList == null ? -1 : TreeList.Columns.IndexOf(this); } }
        /// <summary>Place among the visible columns; -1 hides the column.</summary>
        public int VisibleIndex { get { return visibleIndex; } set { visibleIndex = value; TreeList?.RefreshNodes(); } }
        public bool Visible
        {
            get { return visibleIndex >= 0; }
            set
            {
                if (value == Visible) return;
                int n = 0;
                if (value && TreeList != null) foreach (var c in TreeList.Columns) if (c.Visible) n++;
                VisibleIndex = value ? n : -1;
            }
        }
        public int SortIndex { get; set; } = -1;
        public SortOrder SortOrder { get; set; }
        public int Width { get; set; } = 75;
        public int MinWidth { get; set; } = 20;
        public DevExpress.XtraEditors.Repository.RepositoryItem ColumnEdit { get; set; }
        public TreeListOptionsColumn OptionsColumn { get; } = new TreeListOptionsColumn();
        public TreeListOptionsColumnFilter OptionsFilter { get; } = new TreeListOptionsColumnFilter();
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public FormatInfo Format { get; } = new FormatInfo();
        public DevExpress.XtraTreeList.Data.UnboundColumnType UnboundType { get; set; }
        public System.Type UnboundDataType { get; set; }
        public SummaryItemType SummaryFooter { get; set; }
        public string SummaryFooterStrFormat { get; set; } = "";
        /// <summary>
        /// The width comes from the caption length alone, at 8 pixels a character plus 16 and never
        /// under MinWidth, so a 10-letter caption gives 96; the library measures the header and
        /// cell texts instead.
        /// </summary>
        public void BestFit() { Width = System.Math.Max(MinWidth, GetCaption().Length * 8 + 16); }
    }
}
