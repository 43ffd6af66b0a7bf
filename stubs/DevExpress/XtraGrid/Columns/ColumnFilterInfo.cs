// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.ColumnFilterInfo.
namespace DevExpress.XtraGrid.Columns
{
    /// <summary>A column's filter, kept as its criteria text, e.g. "[Name] = 'abc'".</summary>
    public class ColumnFilterInfo
    {
        public static readonly ColumnFilterInfo Empty = new ColumnFilterInfo();

        public ColumnFilterInfo() { FilterString = ""; }
        public ColumnFilterInfo(string filterString) { FilterString = filterString ?? ""; }

        public string FilterString { get; private set; }
        /// <summary>The criteria; Nothing when there is no filter.</summary>
        public object FilterCriteria { get { return FilterString == "" ? null : FilterString; } }

        public override bool Equals(object obj)
        {
            var other = obj as ColumnFilterInfo;
            return other != null && other.FilterString == FilterString;
        }
        public override int GetHashCode() { return FilterString.GetHashCode(); }
    }
}
