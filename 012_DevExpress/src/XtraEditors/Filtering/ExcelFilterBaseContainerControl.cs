/*
 * Hosts a two-page tab control for filtering one column: a values page holding a filter editor and
 * a custom-filters page holding a custom-filter editor, both filled from view models that the
 * protected provider supplies. CreateFilteringUI rebuilds both editors inside
 * BeginUpdate/EndUpdate: it disposes the previous editors, picks the selected page through the
 * subclass's ApplyColumnFilter, then creates and parents the new editors. Activate focuses the
 * control on the selected page and hooks VisibleChanged on both editors so each page re-selects
 * its inner control when shown. Those handlers are removed again on rebuild and when the handle is
 * destroyed. ExcelFilterTabControl supplies the skinned tab pane: page insets come from
 * layout-group skin margins, with no separator and no pane colour.
 */
using System;
using System.Linq;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Controls;
using DevExpress.Utils.DPI;
using DevExpress.Utils.Filtering;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Filtering.Internal;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Popup;
namespace DevExpress.XtraEditors.Filtering {
    /// <summary>
    /// Subclasses must assign provider before CreateFilteringUI, ResetFilters or any editor
    /// creation, since every provider call here dereferences it without a check.
    /// </summary>
    [ToolboxItem(false)]
    public abstract class ExcelFilterBaseContainerControl : XtraUserControl {
        /// <summary>
        /// The only source of editor view models, visibility and reset behaviour; it is assigned by
        /// subclasses, not here.
        /// </summary>
        protected SpecificExcelFilteringUIViewModelProvider provider;
        /// <summary>
        /// Replaced on each CreateFilteringUI and disposed on the next one; the same instance holds
        /// the VisibleChanged subscription made by Activate.
        /// </summary>
        private CustomUIFiltersContainerEdit customFiltersForColumn;
        private FilterUIEditorContainerEdit filterEditForColumn;
        private System.ComponentModel.IContainer components;
        ExcelFilterTabControl filtersTabPane;
        ExcelFilterTabPage pageValues;
        ExcelFilterTabPage pageFilters;
        /// <summary>
        /// Returns whether the column currently has a filter and reports through valuesFilter
        /// whether that filter belongs to the values page; only page selection reads it.
        /// </summary>
        protected abstract bool ApplyColumnFilter(out bool valuesFilter);
        public ExcelFilterBaseContainerControl() : this(null) { }
        /// <summary>
        /// The owner look and feel is copied before InitializeComponent builds the tab pane. Under
        /// per-monitor DPI, AutoScaleMode is switched to Inherit afterwards, overriding the Font
        /// mode that InitializeComponent sets.
        /// </summary>
        protected ExcelFilterBaseContainerControl(UserLookAndFeel ownerLookAndFeel) {
            if(ownerLookAndFeel != null)
                LookAndFeel.Assign(ownerLookAndFeel);
            InitializeComponent();
            if(DevExpress.Utils.DPI.DpiAwarenessHelper.Default.IsPerMonitor())
                base.AutoScaleMode = AutoScaleMode.Inherit;
        }
        /// <summary>
        /// Handlers are detached before base handle teardown; the cached layout arguments of both
        /// pages are cleared after it.
        /// </summary>
        protected override void OnHandleDestroyed(EventArgs e) {
            ReleaseActivationTriggers();
            base.OnHandleDestroyed(e);
            if(filtersTabPane != null)
                filtersTabPane.ClearCachedLayoutEventArgs(pageValues, pageFilters);
        }
        /// <summary>
        /// Only unsubscribes; the editors themselves are not disposed here, so a later Activate can
        /// hook them again.
        /// </summary>
        void ReleaseActivationTriggers() {
            if(filterEditForColumn != null) {
                filterEditForColumn.VisibleChanged -= FilterEditForColumn_VisibleChanged;
            }
            if(customFiltersForColumn != null) {
                customFiltersForColumn.VisibleChanged -= CustomFiltersForColumn_VisibleChanged;
            }
        }
        /// <summary>
        /// Order matters: old editors are unhooked and disposed first, the page is chosen from the
        /// current filter state, then new editors are built. The Begin/EndUpdate pair batches the
        /// page visibility and caption changes.
        /// </summary>
        protected void CreateFilteringUI(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            filtersTabPane.BeginUpdate();
            DestroyExcelFilterEditors();
            SetSelectedTabPage();
            CreateExcelFilterEditors(filterColumn);
            filtersTabPane.EndUpdate();
        }
        /// <summary>
        /// Fields are not nulled after disposal; CreateExcelFilterEditors overwrites both right
        /// after this in CreateFilteringUI.
        /// </summary>
        void DestroyExcelFilterEditors() {
            if(filterEditForColumn != null) {
                filterEditForColumn.VisibleChanged -= FilterEditForColumn_VisibleChanged;
                filterEditForColumn.Dispose();
            }
            if(customFiltersForColumn != null) {
                customFiltersForColumn.VisibleChanged -= CustomFiltersForColumn_VisibleChanged;
                customFiltersForColumn.Dispose();
            }
        }
        /// <summary>
        /// This only ever switches to the custom-filters page. That happens only when a filter
        /// applies and it is not a values filter. Otherwise the current selection is kept,
        /// which is the values page when the pane is first created.
        /// </summary>
        void SetSelectedTabPage() {
            bool valuesFilter;
            if(ApplyColumnFilter(out valuesFilter) && !valuesFilter)
                filtersTabPane.SelectedTabPage = pageFilters;
        }
        void CreateExcelFilterEditors(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            customFiltersForColumn = CreateCustomFiltersForColumn(filterColumn);
            filterEditForColumn = CreateFilterEditForColumn(filterColumn);
        }
        /// <summary>
        /// Override point that lets a subclass supply a derived custom-filters editor; the base
        /// class configures docking and value afterwards.
        /// </summary>
        protected virtual CustomUIFiltersContainerEdit CreateCustomUIFiltersContainerEdit() {
            return new CustomUIFiltersContainerEdit();
        }
        /// <summary>
        /// The editor is always created and returned, but it is parented and given a value only
        /// when the page is visible. Example: the provider returns null filters, so filtersVisible
        /// is false, pageFilters is hidden and the editor stays unparented.
        /// </summary>
        CustomUIFiltersContainerEdit CreateCustomFiltersForColumn(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            customFiltersForColumn = CreateCustomUIFiltersContainerEdit();
            customFiltersForColumn.Properties.AutoHeight = false;
            customFiltersForColumn.Dock = DockStyle.Fill;
            ICustomUIFilters customFilters = InitializeCustomUIFiltersValue(filterColumn, customFiltersForColumn.Properties);
            // Short-circuit: AllowFilters is not consulted when no custom filters were produced.
            bool filtersVisible = (customFilters != null) && AllowFilters(filterColumn);
            pageFilters.PageVisible = filtersVisible;
            if(filtersVisible) {
                customFiltersForColumn.EditValue = customFilters;
                pageFilters.Text = customFilters.Name;
                customFiltersForColumn.Parent = pageFilters;
            }
            return customFiltersForColumn;
        }
        ICustomUIFilters InitializeCustomUIFiltersValue(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn, ICustomUIFiltersProperties properties) {
            return provider.InitializeCustomUIFiltersValue(filterColumn, properties);
        }
        bool AllowFilters(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            return provider.AllowFilters(filterColumn.FieldName);
        }
        /// <summary>
        /// Override point for a derived values editor, configured the same way as the
        /// custom-filters one.
        /// </summary>
        protected virtual FilterUIEditorContainerEdit CreateFilterUIEditorContainerEdit() {
            return new FilterUIEditorContainerEdit();
        }
        /// <summary>
        /// EditValue must be assigned before GetPageValuesText runs, because that method inspects
        /// it to choose the caption.
        /// </summary>
        FilterUIEditorContainerEdit CreateFilterEditForColumn(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            filterEditForColumn = CreateFilterUIEditorContainerEdit();
            filterEditForColumn.Properties.AutoHeight = false;
            filterEditForColumn.EditValue = InitializeUIEditorValue(filterColumn, filterEditForColumn.Properties);
            pageValues.Text = GetPageValuesText();
            filterEditForColumn.Dock = DockStyle.Fill;
            filterEditForColumn.Parent = pageValues;
            return filterEditForColumn;
        }
        IValueViewModel InitializeUIEditorValue(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn, IFilterUIEditorProperties properties) {
            return provider.InitializeUIEditorValue(filterColumn, properties);
        }
        /// <summary>
        /// Reads filterEditForColumn, so it is only valid after its EditValue is set. A group view
        /// model gives the "filter by selected values" caption; any other value gives the plain
        /// values caption.
        /// </summary>
        protected virtual string GetPageValuesText() {
            FilterUIElementLocalizerStringId stringId = FilterUIElementLocalizerStringId.ValuesPageAllText;
            if(filterEditForColumn.EditValue is IGroupValueViewModel)
                stringId = FilterUIElementLocalizerStringId.FilterBySelectedValuesPageAllText;
            return FilterUIElementLocalizer.Active.GetLocalizedString(stringId);
        }
        /// <summary>
        /// Resets only the selected page's state through the provider; if neither page is selected,
        /// nothing is reset.
        /// </summary>
        protected internal void ResetFilters(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            if(filtersTabPane.SelectedTabPage == pageFilters)
                ResetCustomUIFiltersValue(filterColumn);
            else if(filtersTabPane.SelectedTabPage == pageValues)
                ResetUIEditorValue(filterColumn);
        }
        void ResetCustomUIFiltersValue(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            provider.ResetCustomUIFiltersValue(filterColumn);
        }
        void ResetUIEditorValue(SpecificExcelFilteringUIViewModelProvider.IFilterColumnInfo filterColumn) {
            provider.ResetUIEditorValue(filterColumn);
        }
        /// <summary>
        /// Must follow CreateFilteringUI because both editors are dereferenced. Focus is moved
        /// first, and the VisibleChanged handlers are attached only afterwards.
        /// </summary>
        internal void Activate(ExcelFilterPopupContainerForm popupForm) {
            if(popupForm != null)
                popupForm.FocusFormControl(ActiveFilterControl);
            filterEditForColumn.VisibleChanged += FilterEditForColumn_VisibleChanged;
            customFiltersForColumn.VisibleChanged += CustomFiltersForColumn_VisibleChanged;
        }
        /// <summary>
        /// On the filters page the date-periods list is preferred and the custom editor's inner
        /// control is the fallback; with no known page selected, the result is null.
        /// </summary>
        Control ActiveFilterControl {
            get {
                if(filtersTabPane.SelectedTabPage == pageValues)
                    return filterEditForColumn.ActiveControl;
                else if(filtersTabPane.SelectedTabPage == pageFilters)
                    return GetDatePeriodsControl() ?? customFiltersForColumn.InnerControl;
                return null;
            }
        }
        void FilterEditForColumn_VisibleChanged(object sender, EventArgs e) {
            SelectControlOnValuesPage();
        }
        void CustomFiltersForColumn_VisibleChanged(object sender, EventArgs e) {
            SelectControlOnFiltersPage();
        }
        void SelectControlOnValuesPage() {
            if(filterEditForColumn.ActiveControl != null)
                filterEditForColumn.ActiveControl.Select();
        }
        /// <summary>
        /// Without a date-periods list, the editor is selected and focus then moves forward in tab
        /// order from it. The call passes tab stops only, descends into nested controls and wraps,
        /// so a focusable child can take focus.
        /// </summary>
        void SelectControlOnFiltersPage() {
            Control datePeriods = GetDatePeriodsControl();
            if(datePeriods != null)
                datePeriods.Select();
            else {
                Control innerControl = customFiltersForColumn;
                innerControl.Select();
                SelectNextControl(innerControl, true, true, true, true);
            }
        }
        /// <summary>
        /// Searches all descendants of the inner control for controls with this name and takes the
        /// first that is a CheckedListBoxControl; the result is null if there is no inner control
        /// or no match.
        /// </summary>
        Control GetDatePeriodsControl() {
            Control innerControl = customFiltersForColumn.InnerControl;
            if(innerControl == null)
                return null;
            return innerControl.Controls.Find("Part_DatePeriods", true).FirstOrDefault(c => c is CheckedListBoxControl);
        }
        /// <summary>
        /// Re-exposes the base scale helper so the repository item can copy its ScaleFactor.
        /// </summary>
        protected internal ScaleHelper ScaleHelper { get { return base.ScaleHelper; } }
        protected override void Dispose(bool disposing) {
            if(disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// pageValues starts selected, which SetSelectedTabPage only overrides toward pageFilters.
        /// Both page captions set here are replaced once editors are created, the filters caption
        /// only when that page is shown.
        /// </summary>
        void InitializeComponent() {
            PushFadeTransition pushFadeTransition = new PushFadeTransition();
            this.filtersTabPane = new ExcelFilterTabControl();
            this.pageValues = new ExcelFilterTabPage();
            this.pageFilters = new ExcelFilterTabPage();
            ((System.ComponentModel.ISupportInitialize)(this.filtersTabPane)).BeginInit();
            this.filtersTabPane.SuspendLayout();
            this.SuspendLayout();
            // 
            // filtersTabPane
            // 
            this.filtersTabPane.Dock = System.Windows.Forms.DockStyle.Fill;
            this.filtersTabPane.Location = new System.Drawing.Point(0, 0);
            this.filtersTabPane.MinimumSize = new System.Drawing.Size(200, 230);
            this.filtersTabPane.Name = "filtersTabPane";
            this.filtersTabPane.Margin = new System.Windows.Forms.Padding(0);
            this.filtersTabPane.Padding = new System.Windows.Forms.Padding(0);
            this.filtersTabPane.SelectedTabPage = this.pageValues;
            this.filtersTabPane.Size = new System.Drawing.Size(240, 230);
            this.filtersTabPane.TabIndex = 0;
            this.filtersTabPane.TabPages.AddRange(new DevExpress.XtraTab.XtraTabPage[] {
            this.pageValues,
            this.pageFilters});
            // 
            // filtersTabPane.Transition
            // 
            this.filtersTabPane.Transition.AllowTransition = DevExpress.Utils.DefaultBoolean.True;
            pushFadeTransition.Parameters.FrameCount = new System.Nullable<int>(300);
            pushFadeTransition.Parameters.FrameInterval = new System.Nullable<int>(10000);
            this.filtersTabPane.Transition.TransitionType = pushFadeTransition;
            // 
            // pageValues
            // 
            this.pageValues.Name = "pageValues";
            this.pageValues.Margin = new System.Windows.Forms.Padding(0);
            this.pageValues.Padding = new System.Windows.Forms.Padding(0);
            this.pageValues.Size = new System.Drawing.Size(236, 227);
            this.pageValues.Text = "Values";
            // 
            // pageFilters
            // 
            this.pageFilters.Margin = new System.Windows.Forms.Padding(0);
            this.pageFilters.Padding = new System.Windows.Forms.Padding(0);
            this.pageFilters.Name = "pageFilters";
            this.pageFilters.Size = new System.Drawing.Size(236, 227);
            this.pageFilters.Text = "Custom Filters";
            // 
            // ExcelFilterContainerControl
            // 
            this.AutoSize = true;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.filtersTabPane);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Padding = new System.Windows.Forms.Padding(0);
            this.MinimumSize = new System.Drawing.Size(240, 230);
            this.Name = "ExcelFilterContainerControl";
            this.Size = new System.Drawing.Size(240, 230);
            ((System.ComponentModel.ISupportInitialize)(this.filtersTabPane)).EndInit();
            this.filtersTabPane.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
    /// <summary>
    /// A tab pane with look-and-feel-driven background, optional tab animation and a custom skin
    /// view info and painter.
    /// </summary>
    [ToolboxItem(false)]
    public class ExcelFilterTabControl : DevExpress.XtraTab.XtraTabControl {
        internal void ClearCachedLayoutEventArgs(DevExpress.XtraTab.XtraTabPage pageValues, DevExpress.XtraTab.XtraTabPage pageFilters) {
            DevExpress.Utils.Controls.ControlBase.ClearCachedLayoutEventArgs(pageValues);
            DevExpress.Utils.Controls.ControlBase.ClearCachedLayoutEventArgs(pageFilters);
        }
        /// <summary>
        /// An explicit UseAnimationForTabs value wins; when it is null, animation is on only for
        /// the WindowsXP style.
        /// </summary>
        protected override bool AllowAnimationCore() {
            bool defaultOption = LookAndFeel.ActiveStyle == ActiveLookAndFeelStyle.WindowsXP;
            return DevExpress.Utils.Filtering.ExcelFilterOptions.Default.UseAnimationForTabs ?? defaultOption;
        }
        /// <summary>
        /// Always reports the look-and-feel system Control colour; assignments are ignored.
        /// </summary>
        public override Color BackColor {
            get {
                return LookAndFeelHelper.GetSystemColor(LookAndFeel, SystemColors.Control);
            }
            set {
            }
        }
        /// <summary>
        /// The page client area is clipped out so the base background paint only fills around it;
        /// the graphics state is restored afterwards.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e) {
            if(ViewInfo == null) return;
            var oldState = e.Graphics.Save();
            e.Graphics.ExcludeClip(base.ViewInfo.PageClientBounds);
            base.OnPaintBackground(e);
            e.Graphics.Restore(oldState);
        }
        /// <summary>
        /// Swaps in the Excel-specific painter and view info for the tab pane skin.
        /// </summary>
        protected override DevExpress.XtraTab.Registrator.BaseViewInfoRegistrator CreateViewInstance() {
            return new ExcelTabPaneSkinViewInfoRegistrator();
        }
        sealed class ExcelTabPaneSkinViewInfoRegistrator : DevExpress.XtraTab.Registrator.TabPaneSkinViewInfoRegistrator {
            public override DevExpress.XtraTab.Drawing.BaseTabPainter CreatePainter(DevExpress.XtraTab.IXtraTab tabControl) {
                return new ExcelTabPaneSkinTabPainter(tabControl);
            }
            public override DevExpress.XtraTab.ViewInfo.BaseTabControlViewInfo CreateViewInfo(DevExpress.XtraTab.IXtraTab tabControl) {
                return new ExcelTabPaneSkinTabControlViewInfo(tabControl);
            }
        }
        sealed class ExcelTabPaneSkinTabControlViewInfo : DevExpress.XtraTab.ViewInfo.TabPaneSkinTabControlViewInfo {
            public ExcelTabPaneSkinTabControlViewInfo(DevExpress.XtraTab.IXtraTab tabControl) : base(tabControl) { }
            /// <summary>
            /// Page client bounds are page bounds deflated by padding plus spacing margins. For
            /// example, margins of 4 and 2 on a side inset that side by 6. If either skin element
            /// is missing, the base calculation is used.
            /// </summary>
            protected override Rectangle CalcPageClientBounds() {
                var skin = DevExpress.Skins.CommonSkins.GetSkin(TabControl.LookAndFeel);
                var paddingElement = skin[DevExpress.Skins.CommonSkins.SkinLayoutTabbedGroupPadding];
                var spacingElement = skin[DevExpress.Skins.CommonSkins.SkinLayoutTabbedGroupSpacing];
                if(paddingElement != null && spacingElement != null) {
                    using(DevExpress.Skins.SafeForcedSkinElementDpiChange.Create(paddingElement, GraphicsInfo.Cache, false)) { 
                        var paddings = paddingElement.ContentMargins + spacingElement.ContentMargins;
                        return paddings.Deflate(PageBounds);
                    }
                }
                return base.CalcPageClientBounds();
            }
            /// <summary>
            /// Returning null gives the pane no separator element.
            /// </summary>
            protected internal override DevExpress.Skins.SkinElement GetSeparatorSkinElement() {
                return null;
            }
        }
        sealed class ExcelTabPaneSkinTabPainter : DevExpress.XtraTab.Drawing.TabPaneSkinTabPainter {
            public ExcelTabPaneSkinTabPainter(DevExpress.XtraTab.IXtraTab tabControl) : base(tabControl) { }
            /// <summary>
            /// An empty pane colour leaves the page unfilled by a custom colour.
            /// </summary>
            protected override Color GetTabSkinPaneColor(DevExpress.XtraTab.ViewInfo.SkinTabControlViewInfo vi) {
                return Color.Empty;
            }
            /// <summary>
            /// Draws the page client with the default skin painter and ignores tabPaneColor.
            /// </summary>
            protected override void DrawSelectedTabPaneWithCustomColorizer(DevExpress.XtraTab.Drawing.TabDrawArgs e, DevExpress.XtraTab.Drawing.SkinPageClientObjectInfo info, Color tabPaneColor) {
                ObjectPainter.DrawObject(e.Cache, DevExpress.Skins.SkinElementPainter.Default, info);
            }
            /// <summary>
            /// Separators are not drawn.
            /// </summary>
            protected override void DrawSeparator(DevExpress.XtraTab.Drawing.TabDrawArgs e) {
            }
        }
    }
    [ToolboxItem(false)]
    public class ExcelFilterTabPage : DevExpress.XtraTab.XtraTabPage { }
}
