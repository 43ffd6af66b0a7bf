/*
 * Message box form whose window class gets an extra class-style flag when its handle is created.
 */
using DevExpress.Skins;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    public class NativeMessageBoxForm : XtraMessageBoxForm {
        const int CP_NOCLOSE_BUTTON = 0x0200;
        protected override CreateParams CreateParams {
            get {
                CreateParams myCp = base.CreateParams;
                // Adds the CP_NOCLOSE_BUTTON flag to the inherited class style and keeps every
                // other bit.
                myCp.ClassStyle = myCp.ClassStyle | CP_NOCLOSE_BUTTON;
                return myCp;
            }
        }
    }
}
