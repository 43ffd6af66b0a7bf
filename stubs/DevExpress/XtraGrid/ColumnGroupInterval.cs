// Stand-in for the DevExpress library: DevExpress.XtraGrid.ColumnGroupInterval.
namespace DevExpress.XtraGrid
{
    public enum ColumnGroupInterval { Default, Value, Date, DateMonth, DateYear, DateRange, Alphabetical, DisplayText }
}
