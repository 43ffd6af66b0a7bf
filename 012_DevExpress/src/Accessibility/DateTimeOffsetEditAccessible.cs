/*
 * Accessible node for a date-time-offset spin editor that reports the combo box role.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class DateTimeOffsetEditAccessible : BaseSpinEditAccessible {
        public DateTimeOffsetEditAccessible(RepositoryItem item) : base(item) { }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.ComboBox;
        }
        /// <summary>
        /// While the popup is open as a touch form, the value is the form's current value as text,
        /// or null if it has none; otherwise it is the editor's text. Writing goes to the base.
        /// </summary>
        public override string Value {
            get {
                DateTimeOffsetEdit edit = Edit as DateTimeOffsetEdit;
                if(edit == null) return null;
                if(edit.IsPopupOpen) {
                    var form = edit.PopupForm as TouchPopupDateTimeOffsetEditForm;
                    if(form != null) {
                        return form.GetCurrentValue()?.ToString();
                    }
                }
                return edit.Text;
            }
            set {
                base.Value = value;
            }
        }
    }
}
