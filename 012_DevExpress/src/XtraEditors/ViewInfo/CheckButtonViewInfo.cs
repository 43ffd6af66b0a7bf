/*
 * Adapts the simple-button view info for a toggle button. It turns off animation and uses a skin
 * check-button painter for skinned buttons with the default border style. It keeps the border
 * drawn while the button is hot, pressed or checked. It also holds on to the pressed state when
 * the enabled state is updated.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.ViewInfo {
    public class CheckButtonViewInfo : SimpleButtonViewInfo {
        public CheckButtonViewInfo(CheckButton owner) : base(owner) { }
        protected override bool UpdateObjectState() {
            return base.UpdateObjectState(false);
        }
        public override bool AllowAnimation { get { return false; } }
        protected override EditorButtonPainter GetButtonPainter() {
            if (OwnerControl.LookAndFeel.ActiveStyle == LookAndFeel.ActiveLookAndFeelStyle.Skin && OwnerControl.ButtonStyle == Controls.BorderStyles.Default)
                return new SkinCheckButtonPainter(OwnerControl.LookAndFeel, OwnerControl.PaintStyle);
            return base.GetButtonPainter();
        }
        protected override void UpdateButton(EditorButtonObjectInfoArgs buttonInfo) {
            base.UpdateButton(buttonInfo);
            // A border is only added where the base drew none, so a checked button stays framed
            // even without hover.
            if (!buttonInfo.DrawBorder)
                buttonInfo.DrawBorder = State.HasFlag(ObjectState.Hot) || State.HasFlag(ObjectState.Pressed) || ((CheckButton)OwnerControl).Checked;
        }

        protected override void UpdateEnabledState() {
            // An enabled, pressed button is set to plain Pressed and the base update is skipped,
            // which drops other flags such as Hot.
            if (OwnerControl.Enabled && State.HasFlag(ObjectState.Pressed)) {
                State = ObjectState.Pressed;
                return;
            }
            base.UpdateEnabledState();
        }
    }
}
