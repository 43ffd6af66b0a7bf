// Stand-in for the DevExpress library: DevExpress.XtraEditors.MessageBeepSound.
namespace DevExpress.XtraEditors {
    public enum MessageBeepSound { None = -2 }
}
