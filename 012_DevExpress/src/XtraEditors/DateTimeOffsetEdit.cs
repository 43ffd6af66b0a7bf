/*
 * Hosts a DateTimeOffset value in the base editor's object EditValue and converts it back on read,
 * so the typed DateTimeOffset property and data binding both go through the one EditValue slot.
 * Each value change is pushed into the touch popup while that popup is shown. Popup events are
 * routed to the Properties repository item, so handlers are stored there. While the popup is open,
 * key and mouse-wheel input is sent to the popup and its touch calendar.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Popups;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
    [DXToolboxItem(DXToolboxItemKind.Free)]
    [Description("Allows an end-user to edit DateTimeOffset values.")]
    [ToolboxTabName("DX.24.1: Common Controls")]
    [ToolboxBitmap(typeof(DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS), "DateTimeOffsetEdit.bmp")]
    [Designer("DevExpress.XtraEditors.Design.DateTimeOffsetEditDesigner, DevExpress.XtraEditors.v24.1.Design", typeof(IDesigner))]
    public class DateTimeOffsetEdit : BaseSpinEdit {
        public DateTimeOffsetEdit() {
            InitEditValue();
        }
        #region DateTimeOffsetproperty
        /// <summary>
        /// Clears both the current and the previous value, so a new editor starts empty and the
        /// DateTimeOffset getter reports DateTimeOffset.MinValue.
        /// </summary>
        protected virtual void InitEditValue() {
            fOldEditValue = fEditValue = null;
        }
        [Browsable(false)]
        public override string EditorTypeName {
            get {
                return "DateTimeOffsetEdit"; 
            }
        }
        [Description("Provides access to a RepositoryItemDateTimeOffsetEdit object that stores core editor settings.")]
        [DXCategory("Properties")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [SmartTagSearchNestedProperties]
        new public RepositoryItemDateTimeOffsetEdit Properties { get { return base.Properties as RepositoryItemDateTimeOffsetEdit; } }
        /// <summary>
        /// The setter discards assignments, so the shown text can only change through EditValue or
        /// DateTimeOffset.
        /// </summary>
        [Browsable(false), Bindable(false)]
        public override string Text { get { return base.Text; } set { } }
        /// <summary>
        /// By the designer's ShouldSerialize naming convention, returning true makes the designer
        /// always write EditValue, even when it is null.
        /// </summary>
        bool ShouldSerializeEditValue() {
            return true;
        }
        [DXCategory("Appearance")]
        [Description("Gets or sets the current editor value. Use this property to bind an editor to a data source field. To manually set the editor value in code, use the DateTimeOffsetEdit.DateTimeOffset property instead."), DefaultValue(null)]
        public override object EditValue { get { return base.EditValue; } set { base.EditValue = value; } }
        /// <summary>
        /// Turns any stored EditValue into a DateTimeOffset and never throws. Null, and any text
        /// that fails to parse, both give DateTimeOffset.MinValue, so a caller cannot tell them
        /// apart from a real MinValue. A DateTime takes its offset from its Kind: UTC gives +00:00,
        /// Local or Unspecified gives the local zone offset. A TimeSpan is read as ticks since
        /// 0001-01-01 at +00:00, so one day gives 0001-01-02 00:00 +00:00. Other objects are parsed
        /// from ToString() with the current culture.
        /// </summary>
        static DateTimeOffset ConvertObjectToDateTimeOffset(object val) {
            if(val == null) return DateTimeOffset.MinValue;
            if(val is DateTimeOffset) return (DateTimeOffset)val;
            if(val is DateTime) return new DateTimeOffset((DateTime)val);
            if(val is TimeSpan) return new DateTimeOffset(((TimeSpan)val).Ticks, TimeSpan.Zero);
            try {
                return DateTimeOffset.Parse(val.ToString());
            } catch {
            }
            return DateTimeOffset.MinValue;
        }
        [DXCategory("Appearance")]
        [Description("Gets or sets the current DateTimeOffsetEdit editor value.")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual DateTimeOffset DateTimeOffset {
            get {
                return ConvertObjectToDateTimeOffset(EditValue);
            }
            // Boxes the value into EditValue, so the base change notification and
            // OnEditValueChanged run exactly as they do for a bound value.
            set {
                EditValue = value;
            }
        }
        #endregion DateTimeOffsetproperty
        protected override void OnEditValueChanged() {
            base.OnEditValueChanged();
            TrySyncEditValueWithPopup();
        }
        /// <summary>
        /// Does nothing while the popup is not created or hidden. The cast assumes PopupForm came
        /// from CreatePopupForm below, so any other popup type would throw here.
        /// </summary>
        protected virtual void TrySyncEditValueWithPopup() {
            if (PopupForm == null || !PopupForm.Visible) return;
            ((TouchPopupDateTimeOffsetEditForm)PopupForm).SetDate(DateTimeOffset);
        }
        protected override PopupBaseForm CreatePopupForm() {
            return new TouchPopupDateTimeOffsetEditForm(this);
        }
        /// <summary>
        /// Returns null if the base popup is not a TouchPopupDateTimeOffsetEditForm, because it
        /// uses an "as" cast.
        /// </summary>
        public new TouchPopupDateTimeOffsetEditForm GetPopupEditForm() {
            return base.GetPopupEditForm() as TouchPopupDateTimeOffsetEditForm;
        }
        /// <summary>
        /// This override and the three after it only call the base method. Their attributes make
        /// the members appear in the property browser and IntelliSense.
        /// </summary>
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override void ShowPopup() {
            base.ShowPopup();
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override void ClosePopup() {
            base.ClosePopup();
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override void CancelPopup(){
            base.CancelPopup();
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public override void RefreshEditValue() {
            base.RefreshEditValue();
        }
        #region Events
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor drop-down menu is about to close. Allows you to set the Cancel property to true to keep this menu open. Does not occur when a user clicks outside the editor or switches to another application. See the RepositoryItemPopupBase.QueryCloseUp event for more details.")]
        [DXCategory("Events")]
        public override event CancelEventHandler QueryCloseUp {
            add { Properties.QueryCloseUp += value; }
            remove { Properties.QueryCloseUp -= value; }
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Occurs after the editor shows its drop-down menu. Do not invoke any message boxes within this event handler.")]
        [DXCategory("Events")]
        public override event EventHandler Popup {
            add { Properties.Popup += value; }
            remove { Properties.Popup -= value; }
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor is about to open its drop-down menu. Allows you to set the Cancel property to true to keep this menu closed. See the RepositoryItemPopupBase.QueryPopUp event for more information.")]
        [DXCategory("Events")]
        public override event CancelEventHandler QueryPopUp {
            add { Properties.QueryPopUp += value; }
            remove { Properties.QueryPopUp -= value; }
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Fires when the editor drop-down menu is closing and allows you to decide whether changes made by a user should be accepted. See the PopupBaseEdit.CloseUp event for an example.")]
        [DXCategory("Events")]
        public override event CloseUpEventHandler CloseUp {
            add { Properties.CloseUp += value; }
            remove { Properties.CloseUp -= value; }
        }
        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        [Description("Occurs when the editor drop-down menu is closed. Allows you to identify what caused the menu to close.")]
        [DXCategory("Events")]
        public override event ClosedEventHandler Closed {
            add { Properties.Closed += value; }
            remove { Properties.Closed -= value; }
        }
        #endregion
        /// <summary>
        /// The open popup handles the key before the base editor does, so popup navigation comes
        /// ahead of the editor's own key handling.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e) {
            if (IsPopupOpen) 
            {
                PopupForm.OnKeyDownCore(e);
            }
            base.OnKeyDown(e);
        }
        /// <summary>
        /// Marking the press handled after the base runs keeps typed characters from changing the
        /// text while the popup is open.
        /// </summary>
        protected override void OnKeyPress(KeyPressEventArgs e) {
            base.OnKeyPress(e);
            if (IsPopupOpen)
                e.Handled = true;
        }
        /// <summary>
        /// The wheel over the text box first goes to the calendar when the popup is open, then to
        /// the base handler.
        /// </summary>
        protected override void OnMaskBox_MouseWheel(object sender, MouseEventArgs e) {
            ProcessTouchCalendarScroll(e);
            base.OnMaskBox_MouseWheel(sender, e);
        }
        /// <summary>
        /// Routes the wheel to the calendar only when TextEditStyle is not Standard. A null
        /// Properties skips the calendar step.
        /// </summary>
        protected override void OnMouseWheel(MouseEventArgs e) {
            if(this.Properties != null && Properties.TextEditStyle != TextEditStyles.Standard) {
                ProcessTouchCalendarScroll(e);
            }
            base.OnMouseWheel(e);
        }
        /// <summary>
        /// Marks a DXMouseEventArgs handled so it counts as consumed before the base wheel handler
        /// runs. Plain MouseEventArgs carry no such flag. Nothing happens when the popup is not a
        /// TouchPopupForm or has no TouchCalendar.
        /// </summary>
        protected void ProcessTouchCalendarScroll(MouseEventArgs e) {
            if(IsPopupOpen) {
                if(e is DevExpress.Utils.DXMouseEventArgs) ((DevExpress.Utils.DXMouseEventArgs)e).Handled = true;
                TouchPopupForm form = PopupForm as TouchPopupForm;
                if(form != null && form.TouchCalendar != null) {
                    form.TouchCalendar.OnMouseWheelCore(e);
                }
            }
        }
    }
}
