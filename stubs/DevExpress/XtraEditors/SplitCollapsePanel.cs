// Stand-in for the DevExpress library: DevExpress.XtraEditors.SplitCollapsePanel.
namespace DevExpress.XtraEditors
{
    public enum SplitCollapsePanel { None, Panel1, Panel2 }
}
