// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.
namespace DevExpress.XtraEditors.Controls
{
    public enum EditValueChangedFiringMode { Default, Buffered }
}
