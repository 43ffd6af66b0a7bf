/*
 * Edits a TimeSpan property in a drop-down hosting a touch-style time popup form. EditValue seeds
 * the form with the current value or TimeSpan.Zero, blocks in DropDownControl until the drop-down
 * closes, and returns the form's ResultValue only when its DialogResult is OK. CloseDropDown works
 * only while edSvc holds the service.
 */
namespace DevExpress.XtraEditors.Design {
    using System;
    using System.Drawing.Design;
    using System.Windows.Forms.Design;
    using DevExpress.XtraEditors.Popup;
    using System.Windows.Forms;

    public class TimeSpanUITypeEditor : UITypeEditor {
        internal IWindowsFormsEditorService edSvc;
        public override bool IsDropDownResizable { get { return false; } }
        public override UITypeEditorEditStyle GetEditStyle(System.ComponentModel.ITypeDescriptorContext context) {
            return UITypeEditorEditStyle.DropDown;
        }
        public void CloseDropDown() {
            if(edSvc != null) edSvc.CloseDropDown();
        }
        public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, IServiceProvider provider, object value) {
            // Without a provider, a context or an instance there is nothing to edit, so the value
            // is returned unchanged.
            if(provider == null || context == null || !(context.Instance is object)) return value;
            this.edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
            if(edSvc != null) {
                using(TimeEdit timeEdit = new TimeEdit()) {
                    using(TouchTimeEditorPopupForm popupForm = new TouchTimeEditorPopupForm(this, timeEdit)) {
                        // A form must not be top-level to be hosted as a child control of the
                        // drop-down.
                        popupForm.TopLevel = false;
                        popupForm.Size = popupForm.CalcFormSize();
                        TimeSpan timeSpan = value is TimeSpan ? (TimeSpan)value : TimeSpan.Zero;
                        popupForm.SetTime(timeSpan);
                        edSvc.DropDownControl(popupForm);
                        // The service is cleared once the drop-down has closed, so a later
                        // CloseDropDown call does nothing.
                        edSvc = null;
                        if(popupForm.DialogResult == DialogResult.OK) {
                            value = popupForm.ResultValue;
                        }
                    }
                }
            }
            return value;
        }
    }
}
