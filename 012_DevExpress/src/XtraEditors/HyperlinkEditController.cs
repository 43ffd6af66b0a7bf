/*
 * Picks the text colour for a hyperlink edit box. The controller swaps in its own embedded
 * look-and-feel object, and that object resolves the colour in order: an explicitly enabled
 * appearance fore colour comes first, then the skin's colours when a skin background is drawn, and
 * otherwise the appearance colour.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Helpers;
using DevExpress.Utils.Svg;
using DevExpress.Utils.Extensions;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors {
    public class HyperlinkEditController : TextEditController.TextEditController {
        public HyperlinkEditController(TextEditController.ITextEditControllerOwner owner) : base(owner) { }
        protected override TextEditEmbeddedLookAndFeel CreateElementsLookAndFeel() {
            // Base-class hook that decides which look-and-feel object this controller uses.
            return new HyperlinkEditEmbeddedLookAndFeel(this);
        }
    }

    class HyperlinkEditEmbeddedLookAndFeel : TextEditEmbeddedLookAndFeel {
        public HyperlinkEditEmbeddedLookAndFeel(HyperlinkEditController controller) : base(controller) { }
        public override Color GetTextColor() {
            Utils.AppearanceObject opts = Controller.Owner.Instance.ViewInfo.PaintAppearance;
            Color color = opts.GetForeColor();
            if(opts.Options.UseForeColor) return color;
            // Skin colours apply only when a skin background element exists and the controller is
            // set to draw it.
            if(background != null && Controller.DrawBackgroundSkinElement) {
                Utils.Drawing.ObjectState state = this.State;
                // The read-only state reads a dedicated skin property instead of the state-based
                // fore colour.
                if(state == Utils.Drawing.ObjectState.ReadOnly) {
                    return this.background.Properties.GetColor(EditorsSkins.OptEditorForeColorReadOnly);
                }
                return background.GetForeColor(state, true);
            }
            return color;
        }
    }
}
