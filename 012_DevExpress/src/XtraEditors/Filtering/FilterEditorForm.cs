/*
 * Declares an empty XtraForm subclass whose ShowMode reports AfterInitialization.
 */
using DevExpress.XtraEditors.Filtering;

namespace DevExpress.XtraEditors.Filtering {
    public class FilterEditorForm : XtraForm {
        protected override FormShowMode ShowMode { get { return FormShowMode.AfterInitialization; } }
        public FilterEditorForm() {
        }
    }
}
