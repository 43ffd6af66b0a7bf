// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ViewFilter.
using System.Linq;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>The active filter of a view: the column filters that are set.</summary>
    public class ViewFilter
    {
        readonly ColumnView view;
        public ViewFilter(ColumnView view) { this.view = view; }
        public void Clear() { view.ClearColumnsFilter(); }
        public int Count { get { return view.Columns.Count(c => c.FilterInfo != null && c.FilterInfo.FilterString != ""); } }
    }
}
