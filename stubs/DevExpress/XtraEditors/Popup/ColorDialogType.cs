// Stand-in for the DevExpress library: DevExpress.XtraEditors.Popup.ColorDialogType.
namespace DevExpress.XtraEditors.Popup
{
    public enum ColorDialogType { Simple, Advanced }
}
