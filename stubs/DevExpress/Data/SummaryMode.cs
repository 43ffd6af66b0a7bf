// Stand-in for the DevExpress library: DevExpress.Data.SummaryMode.
namespace DevExpress.Data
{
    public enum SummaryMode { Mixed, AllRows, Selection }
}
