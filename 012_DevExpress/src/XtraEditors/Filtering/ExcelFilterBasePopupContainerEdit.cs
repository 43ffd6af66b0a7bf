/*
 * Provides a popup editor and its repository item that host an ExcelFilterBaseContainerControl in
 * a popup container. Subclasses call SetupExcelFilterControl, which creates the provider and
 * column info, subscribes to the provider's FilterChanged, builds the popup control with the
 * filter container, and copies its scale factor. FilterChanged refreshes the popup form's buttons.
 * The OK and Clear enablement, apply and immediate-update queries all delegate to the provider for
 * the stored column. The editor turns off advanced mode, annotation validation, accessibility
 * expand notifications and post-handle popup resizing.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.DPI;
using DevExpress.Utils;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Filtering;
using DevExpress.XtraEditors.Filtering.Internal;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Filtering {
    /// <summary>
    /// Its Properties and PopupForm use "as" casts, so they return null when the base objects are
    /// of another type.
    /// </summary>
    [ToolboxItem(false)]
    public class ExcelFilterBasePopupContainerEdit : PopupContainerEdit {
        public ExcelFilterBasePopupContainerEdit() : base() { }
        internal new RepositoryItemExcelFilterBasePopupContainerEdit Properties { get { return base.Properties as RepositoryItemExcelFilterBasePopupContainerEdit; } }
        internal new ExcelFilterPopupContainerForm PopupForm { get { return base.PopupForm as ExcelFilterPopupContainerForm; } }
        protected internal sealed override bool AdvancedMode { get { return false; } }
        protected sealed override bool NotifyAccessibilityFocusOnExpandCollapse { get { return false; } }
        protected sealed override bool CanValidateViaAnnotationAttributesCore() { return false; }
        /// <summary>
        /// Keeps the size computed before handle creation instead of recalculating it afterwards.
        /// </summary>
        protected override Size CalcPopupFormSizeByPM2AfterCreateHandle(Size calculatedSizeBeforeHandleCreate) {
            return calculatedSizeBeforeHandleCreate;
        }
        protected override void InvalidateFormBoundsByPM2BeforeShow(PopupBaseForm form) { }
        protected internal override bool DelayedAddContainerControl { get { return false; } }
    }
    /// <summary>
    /// Subclasses supply the provider, column info and container, and must call
    /// SetupExcelFilterControl before the provider-backed members are used.
    /// </summary>
    [ToolboxItem(false)]
    public abstract class RepositoryItemExcelFilterBasePopupContainerEdit : DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit {
        ExcelFilterBaseContainerControl excelFilterContainer;
        SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo column;
        protected SpecificExcelFilteringUIViewModelProvider provider;
        protected abstract SpecificExcelFilteringUIViewModelProvider CreateProvider();
        protected abstract SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo CreateFilterColumnInfo();
        protected abstract ExcelFilterBaseContainerControl CreateContainerControl();
        protected RepositoryItemExcelFilterBasePopupContainerEdit(UserLookAndFeel ownerLookAndFeel) {
            if(ownerLookAndFeel != null) LookAndFeel.Assign(ownerLookAndFeel);
        }
        /// <summary>
        /// Unsubscribes while provider is still referenced, disposes the container, runs base
        /// disposal, then drops the provider.
        /// </summary>
        protected override void Dispose(bool disposing) {
            UnsubscribeFilterChanged();
            if(excelFilterContainer != null) excelFilterContainer.Dispose();
            excelFilterContainer = null;
            base.Dispose(disposing);
            provider = null;
        }
        protected internal ExcelFilterBaseContainerControl FilterContainer { get { return excelFilterContainer; } }
        protected new ExcelFilterBasePopupContainerEdit OwnerEdit { get { return base.OwnerEdit as ExcelFilterBasePopupContainerEdit; } }
        public override BaseEdit CreateEditor() {
            return new ExcelFilterBasePopupContainerEdit();
        }
        /// <summary>
        /// Stored under its own PropertyStore key; Size.Empty when never set.
        /// </summary>
        public override Size PopupFormSize {
            get {
                object val = PropertyStore["ExcelFilterPopupSize"];
                if(val == null) return Size.Empty;
                return (Size)val;
            }
            set {
                PropertyStore["ExcelFilterPopupSize"] = value;
            }
        }
        /// <summary>
        /// The provider must exist before subscribing, and the container must exist before
        /// ScalePopupControl reads its ScaleHelper.
        /// </summary>
        protected void SetupExcelFilterControl() {
            provider = CreateProvider();
            column = CreateFilterColumnInfo();
            SubscribeFilterChanged();
            CreateExcelFilterControl();
            ScalePopupControl();
        }
        protected void SubscribeFilterChanged() {
            if(provider != null) provider.FilterChanged += Provider_FilterChanged;
        }
        protected void UnsubscribeFilterChanged() {
            if(provider != null) provider.FilterChanged -= Provider_FilterChanged;
        }
        void Provider_FilterChanged(object sender, EventArgs e) {
            UpdateButtonStates();
        }
        /// <summary>
        /// Skipped when there is no owner editor or no popup form.
        /// </summary>
        void UpdateButtonStates() {
            if(OwnerEdit != null && OwnerEdit.PopupForm != null)
                OwnerEdit.PopupForm.UpdateButtonStates();
        }
        /// <summary>
        /// Builds a fresh popup control, fills it with the container and sets a 256 by 280 minimum
        /// popup size.
        /// </summary>
        protected virtual void CreateExcelFilterControl() {
            PopupControl = CreatePopupContainerControl();
            excelFilterContainer = CreateContainerControl();
            FilterContainer.Dock = DockStyle.Fill;
            PopupControl.Controls.Add(FilterContainer);
            PopupFormMinSize = new Size(256, 280);
        }
        protected virtual PopupContainerControl CreatePopupContainerControl() {
            return new PopupContainerControl();
        }
        protected virtual void ScalePopupControl() {
            ScaleFactor = FilterContainer.ScaleHelper.ScaleFactor;
        }
        /// <summary>
        /// Resets only when an owner editor with a popup form and a container exist.
        /// </summary>
        internal void ClearFilters() {
            if(OwnerEdit != null && OwnerEdit.PopupForm != null && FilterContainer != null)
                FilterContainer.ResetFilters(column);
        }
        /// <summary>
        /// These members dereference provider without a check, so they require
        /// SetupExcelFilterControl to have run.
        /// </summary>
        internal bool IsOkButtonEnabled { get { return provider.HasDelayedFilter(column); } }
        internal bool IsClearButtonEnabled { get { return provider.HasFilter(column); } }
        internal void ApplyFilter() { provider.ApplyDelayedFilter(column); }
        internal bool UpdateImmediately { get { return provider.ShouldUpdateImmediately(column); } }
        internal SizeF ScaleFactor { get; set; }
    }
}
