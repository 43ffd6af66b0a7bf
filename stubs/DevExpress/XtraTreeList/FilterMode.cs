// Stand-in for the DevExpress library: DevExpress.XtraTreeList.FilterMode.
namespace DevExpress.XtraTreeList
{
    public enum FilterMode { Default, Standard, Smart, Extended, ParentBranch, EntireBranch, Matches }
}
