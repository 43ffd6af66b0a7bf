// Stand-in for the DevExpress library: DevExpress.XtraEditors.TimeSpanEdit.
namespace DevExpress.XtraEditors
{
    public class TimeSpanEdit : TextEdit
    {
    }
}
