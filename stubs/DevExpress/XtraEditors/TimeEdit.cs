// Stand-in for the DevExpress library: DevExpress.XtraEditors.TimeEdit.
namespace DevExpress.XtraEditors
{
    public class TimeEdit : TextEdit
    {
    }
}
