// Stand-in for the DevExpress library: DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.
namespace DevExpress.XtraTreeList
{
    public enum DefaultNodeCheckBoxStyle { Default, Check, Radio }
}
