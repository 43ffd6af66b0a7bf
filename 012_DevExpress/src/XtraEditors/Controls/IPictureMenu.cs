/*
 * Declares what a picture menu reads from its owner: look and feel, two storage modes, a settable
 * image, SVG image and edit value, a focus lock, read-only state, the owning control and a command
 * provider, plus notices when a dialog is showing and when it has closed.
 */
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using DevExpress.LookAndFeel;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Svg;
namespace DevExpress.XtraEditors.Controls {
    public interface IPictureMenu {
        DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; }
        PictureStoreMode PictureStoreMode { get; }
        SvgImageBinaryStoreMode SvgImageBinaryStoreMode { get; }
        Image Image { get; set; }
        SvgImage SvgImage { get; set; }
        void OnDialogShowing();
        void OnDialogClosed();
        object EditValue { get; set; }
        bool LockFocus { get; set; }
        bool ReadOnly { get; }
        Control OwnerControl { get; }
        PictureEditCommandProvider CommandProvider { get; }
    }
}
