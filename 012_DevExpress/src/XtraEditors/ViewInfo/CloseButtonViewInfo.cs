/*
 * Makes the button draw the predefined close glyph in its centre. After the base has filled in the
 * button info, any caption and image are cleared.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ViewInfo {
    public class CloseButtonViewInfo : BaseButtonViewInfo {
        public CloseButtonViewInfo(CloseButton owner) : base(owner) { }
        protected override void UpdateButton(EditorButtonObjectInfoArgs buttonInfo) {
            base.UpdateButton(buttonInfo);
            buttonInfo.Button.Kind = Controls.ButtonPredefines.Close;
            buttonInfo.Button.ImageLocation = ImageLocation.MiddleCenter;
            buttonInfo.Button.Caption = "";
            buttonInfo.Button.Image = null;
        }
    }
}
