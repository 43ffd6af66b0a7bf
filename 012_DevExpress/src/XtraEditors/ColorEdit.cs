/*
 * Implements a popup editor whose value is a Color. Every assignment to EditValue passes through
 * the repository item's ConvertToEditValue, and the Color getter reads the value back through
 * ConvertToColor, so Properties owns all conversion and also holds the ColorChanged handlers. The
 * popup is a PopupColorEditForm, and it may open only while at least one of the custom, web or
 * system color tabs is shown. If the repository item supplies a clear button, its visibility is
 * rechecked after loading, after each value change and after each properties change, and clicking
 * it sets EditValue to null. Mouse wheel input scrolls or steps the page currently selected in the
 * open popup.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors.Popup;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Controls;
using System.Security.Permissions;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.Behaviors;
using DevExpress.XtraEditors.ToolboxIcons;

namespace DevExpress.XtraEditors {
    [DefaultProperty("Color")]
    [Description("Displays colors in the drop-down window.")]
    [DefaultBindingPropertyEx("Color")]
    [SmartTagAction(typeof(ColorEditActions), "CustomColors", "Custom Colors", SmartTagActionType.CloseAfterExecute)]
    [ToolboxTabName("DX.24.1: Common Controls")]
    [ToolboxBitmap(typeof(ToolboxIconsRootNS), "ColorEdit.bmp")]
    public class ColorEdit : PopupBaseEdit {
        /// <summary>
        /// Registration runs once, when the type is first used, before any instance is created.
        /// </summary>
        static ColorEdit() {
            MagnifierBehaviorSourceForColorEdit.Register();
        }

        public ColorEdit() {
            // Both the current and the previous value start as Color.Empty rather than null.
            fEditValue = fOldEditValue = System.Drawing.Color.Empty;
        }

        [Browsable(false)]
        public override string EditorTypeName { get { return "ColorEdit"; } }

        [DXCategory("Appearance")]
        [Description("Gets or sets the currently selected color.")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Bindable(false)]
        public Color Color {
            get { return Properties.ConvertToColor(EditValue); }
            set { EditValue = value; }
        }

        /// <summary>
        /// The color is serialized only when it differs from the repository item's NullColor, and
        /// ResetColor restores that value.
        /// </summary>
        bool ShouldSerializeColor() { return Color != Properties.NullColor; }
        void ResetColor() { Color = Properties.NullColor; }

        [Browsable(false)]
        [Bindable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override string Text {
            get { return base.Text; }
            set { base.Text = value; }
        }

        [Browsable(false)]
        public override object EditValue {
            get { return base.EditValue; }
            set {
                // Every incoming value is passed through the repository item's conversion before
                // the base setter stores it.
                base.EditValue = Properties.ConvertToEditValue(value);
            }
        }

        bool ShouldSerializeEditValue() {
            // A non-Color value, including null, is always serialized; a Color is serialized only
            // when it differs from NullColor.
            if(!(EditValue is Color))
                return true;
            return Color != Properties.NullColor;
        }

        [Description("Occurs after the value of the ColorEdit.Color property has been changed.")]
        [DXCategory("Events")]
        public event EventHandler ColorChanged {
            // Handlers are stored on the repository item, so subscribing through the editor is the
            // same as subscribing through Properties.
            add { Properties.ColorChanged += value; }
            remove { Properties.ColorChanged -= value; }
        }

        protected override PopupBaseForm CreatePopupForm() {
            return new PopupColorEditForm(this);
        }

        public PopupColorEditForm GetPopupEditForm() {
            return base.GetPopupEditForm() as PopupColorEditForm;
        }

        /// <summary>
        /// Parsed input is converted with the same ConvertToColor that the Color getter uses.
        /// </summary>
        protected override object ExtractParsedValue(ConvertEditValueEventArgs e) {
            return Properties.ConvertToColor(e.Value);
        }

        protected override bool IsActionButton(EditorButtonObjectInfoArgs buttonInfo) {
            EditorButton clearButton = Properties.GetClearEditorButton();
            // When the clear button sits at ActionButtonIndex, a button counts as the action
            // button only if Properties identifies it as the combo button.
            if(clearButton != null && Properties.Buttons.IndexOf(clearButton) == Properties.ActionButtonIndex) {
                return Properties.IsComboEditorButton(buttonInfo.Button);
            }
            return base.IsActionButton(buttonInfo);
        }

        protected internal override void OnLoaded() {
            base.OnLoaded();
            CheckClearEditorButton();
        }

        protected override void OnEditValueChanged() {
            base.OnEditValueChanged();
            // During a mask box update the control is repainted explicitly.
            if(this.IsMaskBoxUpdate) Invalidate();
            CheckClearEditorButton();
        }

        protected internal override void OnPropertiesChanged() {
            base.OnPropertiesChanged();
            CheckClearEditorButton();
        }

        protected internal override void OnClickButton(EditorButtonObjectInfoArgs buttonInfo) {
            base.OnClickButton(buttonInfo);
            // The base click handling runs first; only then does a clear button click reset the
            // value.
            if(Properties.IsClearEditorButton(buttonInfo.Button))
                OnClearAction();
        }

        void CheckClearEditorButton() {
            EditorButton clearButton = Properties.GetClearEditorButton();
            if(clearButton != null) UpdateClearEditorButton(clearButton);
        }

        void UpdateClearEditorButton(EditorButton clearButton) {
            // At design time the button is always visible; at run time it is hidden while the
            // repository item reports the value as null or empty.
            clearButton.Visible = DesignMode || !Properties.IsNullOrEmptyValue(EditValue);
        }

        protected virtual void OnClearAction() {
            EditValue = null;
        }

        protected override bool CanShowPopup {
            get {
                // If every palette tab is hidden the popup would have nothing to show, so opening
                // is refused.
                if(!IsAllTabsHidden) return base.CanShowPopup;
                return false;
            }
        }

        protected virtual bool IsAllTabsHidden {
            get {
                if(Properties.ShowCustomColors || Properties.ShowWebColors || Properties.ShowSystemColors) return false;
                return true;
            }
        }

        protected internal override bool AllowPopupTabOut { get { return false; } }

        protected internal override bool SuppressMouseWheel(MouseEventArgs e) {
            // While the popup is open on any tab other than the first, the wheel is not
            // suppressed, which lets OnMouseWheel scroll that tab's page.
            if(IsPopupOpen && ((PopupColorEditForm)PopupForm).TabControl.SelectedTabPageIndex != 0)
                return false;

            return base.SuppressMouseWheel(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e) {
            // The wrapper carries a Handled flag, and Sync in the finally block runs on every exit
            // path, including the early returns.
            DXMouseEventArgs ee = DXMouseEventArgs.GetMouseArgs(e);
            try {
                base.OnMouseWheel(ee);

                if(ee.Handled || Properties.ReadOnly || !Properties.AllowMouseWheel) return;
                // The step count equals the system's wheel scroll lines only when the popup is
                // open and that setting is positive; otherwise it is 1. Wheel up has a positive
                // delta and negates the count, so 3 becomes -3.
                int lines = SystemInformation.MouseWheelScrollLines > 0 && IsPopupOpen ? SystemInformation.MouseWheelScrollLines : 1;
                if(e.Delta > 0) lines = -lines;

                PopupColorEditForm popupForm = PopupForm as PopupColorEditForm;
                if(IsPopupOpen && popupForm != null && popupForm.SelectedPageControl != null) {
                    ee.Handled = true;
                    ColorListBox listBox = popupForm.SelectedPageControl as ColorListBox;
                    if(listBox != null) {
                        // A list page scrolls by the full line count.
                        listBox.TopIndex += lines;
                        return;
                    }
                    ColorCellsControl cellsControl = popupForm.SelectedPageControl as ColorCellsControl;
                    // A cells page uses only the sign, so the selection moves one cell per wheel
                    // event: -3 moves back one cell.
                    if(cellsControl != null) cellsControl.SelectedCellIndex += Math.Sign(lines);
                }
            }
            finally {
                ee.Sync();
            }
        }
        /// <summary>
        /// Lets popup code route key events into the editor's protected handlers.
        /// </summary>
        internal void OnKeyDownInternal(KeyEventArgs e) {
            OnKeyDown(e);
        }

        internal void OnKeyUpInternal(KeyEventArgs e) {
            OnKeyUp(e);
        }

        [Description("Gets settings specific to the color editor.")]
        [DXCategory("Properties")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [SmartTagSearchNestedProperties]
        public new RepositoryItemColorEdit Properties { get { return base.Properties as RepositoryItemColorEdit; } }

    }
}
