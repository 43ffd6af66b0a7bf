/*
 * Accessible node for a time span spin editor that reports the combo box role.
 */
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.Accessibility {
    public class TimeSpanEditAccessible : BaseSpinEditAccessible {
        public TimeSpanEditAccessible(RepositoryItem item) : base(item) { }
        
        protected override AccessibleRole GetRole() {
            return AccessibleRole.ComboBox;
        }
        /// <summary>
        /// While the popup is open as a drop-down form, the value is the form's query result as
        /// text, or null if it has none; otherwise it is the editor's TimeSpan formatted by
        /// ToString. Writing goes to the base.
        /// </summary>
        public override string Value {
            get {
                TimeSpanEdit edit = Edit as TimeSpanEdit;
                if(edit == null) return null;
                if(edit.IsPopupOpen) {
                    var form = edit.PopupForm as TimeSpanEditDropDownForm;
                    if(form != null) {
                        return form.QueryResultValue()?.ToString();
                    }
                }
                return edit.TimeSpan.ToString();
            }
            set {
                base.Value = value;
            }
        }
    }
}
