// Stand-in for the DevExpress library: DevExpress.XtraTreeList.SummaryItemType.
namespace DevExpress.XtraTreeList
{
    public enum SummaryItemType { None, Sum, Min, Max, Count, Average, Custom }
}
