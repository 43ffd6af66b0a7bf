// Stand-in for the DevExpress library: DevExpress.XtraEditors.FilterCriteriaDisplayStyle.
namespace DevExpress.XtraEditors
{
    public enum FilterCriteriaDisplayStyle { Default, Text, Visual }
}
