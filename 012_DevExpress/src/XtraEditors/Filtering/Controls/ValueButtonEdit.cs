/*
 * Provides a button editor paired with its repository item and view info. A clear button is added
 * ahead of the default button and shown only while the edit value is not null. Pressing it sets
 * the value to null inside a properties update. Each value change runs UpdateButtons, which
 * requests a properties layout update through a counter when the value becomes non-null. The view
 * info keeps showing the null-value prompt while focused, and NullText mirrors NullValuePrompt.
 */
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System.ComponentModel;
using System;

namespace DevExpress.XtraEditors.Filtering.Controls {
    [ToolboxItem(false)]
    public class ValueButtonEdit : DevExpress.XtraEditors.ButtonEdit {
        public ValueButtonEdit() { }
        /// <summary>
        /// This is the counter used by UpdateButtons. A non-null value raises it and requests a
        /// layout only while it is below 1. A null value lowers it.
        /// </summary>
        int lockUpdateLayoutChanged;
        protected sealed override void CreateRepositoryItem() {
            fProperties = new RepositoryItemValueButtonEdit();
            Properties.SetOwnerEdit(this);
        }
        public sealed override string EditorTypeName { get { return "ValueButtonEdit"; } }
        [Description(""), DXCategory("Properties"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), SmartTagSearchNestedProperties]
        public new RepositoryItemValueButtonEdit Properties { get { return base.Properties as RepositoryItemValueButtonEdit; } }
        /// <summary>
        /// The clear action runs before the base button handling, so handlers invoked by the base
        /// already see a null value.
        /// </summary>
        protected internal override void OnPressButton(EditorButtonObjectInfoArgs buttonInfo) {
            if(buttonInfo.Button != null && buttonInfo.Button is DevExpress.XtraEditors.Repository.ClearButton)
                ActionClear();
            base.OnPressButton(buttonInfo);
        }
        void ActionClear() {
            Properties.BeginUpdate();
            // The view info's forced hiding of the null-value prompt is reset before the value is
            // cleared.
            if(this.ViewInfo != null) 
                this.ViewInfo.ResetForceHideNullValuePrompt();
            EditValue = null;
            Properties.EndUpdate();
        }
        protected override void OnEditValueChanged() {
            base.OnEditValueChanged();
            UpdateButtons();
        }
        /// <summary>
        /// Starting from 0: the first non-null value sets the counter to 1 and requests a layout;
        /// further non-null values do nothing; a null value lowers it to 0. The next non-null value
        /// then requests a layout again. No layout request is made on the change to null.
        /// </summary>
        void UpdateButtons() {
            if (!Properties.IsNullValue(EditValue)) {
                LockUpdateLayoutChanged();
                return;
            }
            UnlockUpdateLayoutChanged();
        }
        void LockUpdateLayoutChanged() {
            if (lockUpdateLayoutChanged < 1) { 
                lockUpdateLayoutChanged++;
                Properties.LayoutChanged();
            }
        }
        void UnlockUpdateLayoutChanged() {
            lockUpdateLayoutChanged--;
        }
    }
    [ToolboxItem(false)]
    public class RepositoryItemValueButtonEdit : RepositoryItemButtonEdit {
        public sealed override string EditorTypeName { get { return "ValueButtonEdit"; } }
        public sealed override Type GetEditorType() { return typeof(ValueButtonEdit); }
        public sealed override BaseEdit CreateEditor() { return new ValueButtonEdit(); }
        protected sealed override RepositoryItem CreateRepositoryItem() { return new RepositoryItemValueButtonEdit(); }
        protected internal sealed override BaseAccessible CreateAccessibleInstance() { return new ButtonEditAccessible(this); }
        public sealed override BaseEditViewInfo CreateViewInfo() { return new RepositoryItemValueButtonEditViewInfo(this); }
        public sealed override BaseEditPainter CreatePainter() {
            return new RepositoryItemValueButtonEditPainter();
        }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DefaultValue("")]
        public override string NullText { get { return base.NullValuePrompt; } set { } }
        /// <summary>
        /// Both Default and True allow null input. Only an explicit False forbids it.
        /// </summary>
        protected internal override bool IsNullInputAllowed { get { return AllowNullInput != DevExpress.Utils.DefaultBoolean.False; } }
        /// <summary>
        /// The clear button is added first, so it comes before the default button in Buttons.
        /// </summary>
        public override void CreateDefaultButton() {
            Buttons.Add(new DevExpress.XtraEditors.Repository.ClearButton());
            base.CreateDefaultButton();
        }
    }
    sealed class RepositoryItemValueButtonEditViewInfo : ButtonEditViewInfo {
        public RepositoryItemValueButtonEditViewInfo(RepositoryItem item) : base(item) { }
        protected internal override bool ShowNullValuePromptWhenFocused { get { return true; } }
        protected override bool CanDisplayButton(EditorButton btn) {
            // The clear button is hidden while the value is null, and other buttons follow the
            // base rule.
            if(btn is DevExpress.XtraEditors.Repository.ClearButton)
                return !Item.IsNullValue(base.EditValue);
            return base.CanDisplayButton(btn);
        }
    }
    sealed class RepositoryItemValueButtonEditPainter : ButtonEditPainter {
    }
}
