/*
 * Accessible node for the text part of a button editor: it gives up focus while the editor's
 * buttons are being navigated, and reports static text when the text cannot be edited.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class ButtonEditTextAccessible : TextAccessible {
        public ButtonEditTextAccessible(RepositoryItemButtonEdit item) : base(item) { }
        public new RepositoryItemButtonEdit Item {
            get { return (RepositoryItemButtonEdit)base.Item; }
        }
        protected override bool Focused {
            get {
                ButtonEdit edit = Edit as ButtonEdit;
                if(edit == null)
                    return false;
                // While the buttons navigator is activated, focus belongs to a button, so the text
                // node drops its Focused state.
                return !edit.ButtonsNavigator.IsActivated && base.Focused;
            }
        }
        protected override AccessibleRole GetRole() {
            if(Item == null) return AccessibleRole.None;
            // Static text when the style disables the text editor, or when the mask box exists but
            // is read-only or hidden; otherwise the inherited role.
            if(Item.TextEditStyle == DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor || (Edit.MaskBoxInternal != null &&
                (Edit.MaskBoxInternal.ReadOnly || !Edit.MaskBoxInternal.Visible)))
                return AccessibleRole.StaticText;
            return base.GetRole();
        }
    }
}
