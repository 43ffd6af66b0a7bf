// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.ProgressViewStyle.
namespace DevExpress.XtraEditors.Controls
{
    public enum ProgressViewStyle { Broken, Solid }
}
