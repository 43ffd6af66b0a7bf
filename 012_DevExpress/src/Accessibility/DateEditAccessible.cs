/*
 * Provides accessibility for the date editor, which it reports as a combo box. The Value getter
 * tries several sources in order: the inline Calendar, the touch popup's calendar while that popup
 * is open, the editor text re-read as a date, and finally the base value. The setter parses the
 * text and writes the date to both the editor and the calendar. DateEditTextAccessible reads its
 * value from the owning DateEditAccessible, so the text part and the editor report the same
 * string, while its focus follows the inner mask box.
 */
namespace DevExpress.Accessibility {
    using System;
    using System.Windows.Forms;
    using DevExpress.XtraEditors;
    using DevExpress.XtraEditors.Popups;
    public class DateEditAccessible : PopupEditAccessible {
        public DateEditAccessible(DevExpress.XtraEditors.Repository.RepositoryItemDateEdit dateEdit)
            : base(dateEdit) {
        }
        protected override AccessibleRole GetRole() {
            return AccessibleRole.ComboBox;
        }
        public DateEdit DateEdit { get { return Edit as DateEdit; } }
        /// <summary>
        /// The first source that applies wins. A visible calendar takes precedence over the popup,
        /// and the popup takes precedence over the typed text, so the reported date is the one the
        /// user is currently picking.
        /// </summary>
        public override string Value {
            get {
                if(DateEdit?.Calendar != null)
                    return DateEdit.Calendar.DateTime.ToLongDateString();
                if(DateEdit != null && DateEdit.IsPopupOpen) {
                    DevExpress.XtraEditors.Popup.TouchPopupDateEditForm form = DateEdit.PopupForm as DevExpress.XtraEditors.Popup.TouchPopupDateEditForm;
                    if(form != null) {
                        TouchCalendar calendar = form.TouchCalendar;
                        // An open touch popup without a calendar reports null rather than falling
                        // through to the text.
                        if(calendar == null) return null;
                        return calendar.GetDateTimeFromContainer().ToLongDateString();
                    }
                }
                // Formats as a long date, using GetDateOnly when IsDateOnly is set. A parent
                // container that implements IChildAccessibleInfoProvider may then rewrite the
                // string.
                if(!string.IsNullOrEmpty(DateEdit?.Text)) {
                    IChildAccessibleInfoProvider provider = DateEdit.Parent as IChildAccessibleInfoProvider;
                    string value = string.Empty;
                    if(DateEdit.Properties.IsDateOnly)
                        value = DateEdit.GetDateOnly().ToLongDateString();
                    else
                        value = DateEdit.GetDateTime().ToLongDateString();
                    if(provider != null)
                        return provider.GetAccessibleValue(DateEdit, value);
                    else
                        return value;
                }
                return base.Value;
            }
            // Text that DateTime.TryParse rejects is ignored without error. A parsed date is also
            // copied into the calendar so that the getter's first source agrees with the editor.
            set {
                if(DateEdit == null) return;
                DateTime date;
                if(DateTime.TryParse(value, out date)) {
                    DateEdit.DateTime = date;
                    if(DateEdit.Calendar != null) DateEdit.Calendar.DateTime = date;
                }
            }
        }
        /// <summary>
        /// Passes this instance so the text child can delegate its Value to the owner.
        /// </summary>
        protected override TextAccessible CreateTextAccessible() {
            return new DateEditTextAccessible(this, Item);
        }
    }
    public class DateEditTextAccessible : TextAccessible {
        DateEditAccessible dateEdit;
        public DateEditTextAccessible(DateEditAccessible dateEdit, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit textEdit) : base(textEdit) {
            this.dateEdit = dateEdit;
        }
        public DateEdit DateEdit {
            get {
                return Edit as DateEdit; 
            }
        }
        public DateEditAccessible AccessibleDateEdit {
            get {
                return dateEdit;
            }
        }
        public override string Value {
            get {
                return AccessibleDateEdit?.Value;
            }
        }
        /// <summary>
        /// Reports Unavailable only when there is no owner. Focused reflects the inner mask box's
        /// focus, not the editor's focus.
        /// </summary>
        protected override  AccessibleStates GetState() {
            if(dateEdit == null) return AccessibleStates.Unavailable;
            AccessibleStates ret = AccessibleStates.Focusable;
            if(DateEdit != null && DateEdit.MaskBoxInternal != null &&
                DateEdit.MaskBoxInternal.Focused) ret |= AccessibleStates.Focused;
            return ret;
        }
    }
}
