/*
 * Hosts the UI for one set of end-user filters: a selector control listing the allowed filter
 * kinds, plus a template control that holds the editors for the selected kind. Assigning
 * CustomUIFilters subscribes to change notifications on the filters and on their metric
 * attributes, then builds the selector once and creates the template for its selection. When the
 * template's handle is created, OnApplyTemplate finds child editors by their "Part_*" names. It
 * fills them from the dialog view model kept in the selector's TemplateContainer.Tag and hooks
 * their EditValueChanged events, so user edits reach the model through SetResult. Changes to the
 * filters travel the other way, through UpdateEditors. Disposal tears down the subscriptions, the
 * selector and the template in that order.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Security;
using System.Threading.Tasks;

using DevExpress.Data;
using DevExpress.Data.Filtering;
using DevExpress.Data.Helpers;
using DevExpress.Data.Utils;
using DevExpress.Utils;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraEditors.Filtering.Controls;
using DevExpress.XtraEditors.Filtering.Repository;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Filtering {
	/// <summary>
	/// Hidden from the designer toolbox. The container is built in code around a properties object
	/// and owns every control it creates until it is disposed.
	/// </summary>
	[ToolboxItem(false)]
	public class CustomUIFiltersTemplateContainer : IDisposable {
		/// <summary>
		/// May be null, in which case IsActive is false and nothing is built. It is cast to
		/// RepositoryItem, RepositoryItemCustomUIFiltersContainerEdit or
		/// ICustomUIFiltersPropertiesEx to reach the owner edit, its providers and the display
		/// templates service.
		/// </summary>
		readonly ICustomUIFiltersProperties properties;
		/// <summary>
		/// Backing field for CustomUIFilters. Only the property setter writes it, so subscriptions
		/// always follow the current value.
		/// </summary>
		ICustomUIFilters customUIFiltersCore;
		/// <summary>
		/// The current template control. It is null after DestroyTemplate and stays null until
		/// CreateTemplate gets a non-null control from GetTemplate.
		/// </summary>
		System.Windows.Forms.Control templateCore;
		/// <summary>
		/// Names of lookup editors whose data source was set by SetupLookupEditorDataSource. The
		/// set stores each name once even when templates are rebuilt. A "#MemberBindings"
		/// notification replays the data-source query for every name, and only OnDisposing clears
		/// the set.
		/// </summary>
		readonly HashSet<string> updateMemberBindingsActions = new HashSet<string>();
		/// <summary>
		/// True from the moment SetupTemplateSelector starts the selector's loading state until the
		/// first "#MemberBindings" notification ends it.
		/// </summary>
		bool isLoadingStarted;
		/// <summary>
		/// Created at most once by EnsureTemplateSelectorContainer and set back to null only by
		/// DestroyTemplateSelectorContainer. Most handlers check it for null first, because
		/// notifications can arrive before the selector exists.
		/// </summary>
		ICustomUIFiltersTemplateSelectorContainer templateSelectorContainer;
		public CustomUIFiltersTemplateContainer(ICustomUIFiltersProperties properties) {
			this.properties = properties;
		}
		/// <summary>
		/// Explicit implementation, so callers must go through IDisposable. The actual teardown is
		/// the virtual OnDisposing, which derived classes can extend.
		/// </summary>
		void IDisposable.Dispose() {
			OnDisposing();
			GC.SuppressFinalize(this);
		}
		/// <summary>
		/// The order of steps matters. Unsubscribing comes before the selector is destroyed, so
		/// filter or attribute notifications cannot reach a container that is being disposed.
		/// DestroyTemplateSelector already disposes the template, so the final DestroyTemplate
		/// finds templateCore null and does nothing.
		/// </summary>
		protected virtual void OnDisposing() {
			updateMemberBindingsActions.Clear();
			UnsubscribeCustomUIFilters();
			DestroyTemplateSelector();
			DestroyTemplate();
		}
		public ICustomUIFiltersProperties Properties => properties;
		/// <summary>
		/// Subscriptions always follow the stored value. The old filters are unsubscribed before
		/// the field changes, because Unsubscribe reads this property. Assigning the same reference
		/// returns early, so handlers are never attached twice.
		/// </summary>
		public ICustomUIFilters CustomUIFilters {
			get => customUIFiltersCore;
			set {
				// Assigning null unsubscribes the old filters, but OnCustomUIFiltersChanged then
				// returns early. A later non-null assignment also leaves an existing selector and
				// its items in place, because InitializeTemplateSelector returns when one is
				// already there.
				if(ReferenceEquals(customUIFiltersCore, value)) return;
				UnsubscribeCustomUIFilters();
				customUIFiltersCore = value;
				SubscribeCustomUIFilters();
				OnCustomUIFiltersChanged();
			}
		}
		/// <summary>
		/// Listens to the filters object itself whenever it implements INotifyPropertyChanged.
		/// Metric attributes are subscribed only when both the filters and their Metric are
		/// non-null.
		/// </summary>
		void SubscribeCustomUIFilters() {
			if(CustomUIFilters is INotifyPropertyChanged filters) filters.PropertyChanged += CustomUIFilters_PropertyChanged;
			if(CustomUIFilters == null || CustomUIFilters.Metric == null) return;
			if(CustomUIFilters.Metric.Attributes is INotifyPropertyChanged attributes) attributes.PropertyChanged += MetricAttributes_PropertyChanged;
		}
		void UnsubscribeCustomUIFilters() {
			if(CustomUIFilters is INotifyPropertyChanged filters) filters.PropertyChanged -= CustomUIFilters_PropertyChanged;
			if(CustomUIFilters == null || CustomUIFilters.Metric == null) return;
			if(CustomUIFilters.Metric.Attributes is INotifyPropertyChanged attributes) attributes.PropertyChanged -= MetricAttributes_PropertyChanged;
		}
		/// <summary>
		/// Keeps the selector and the editors in line with the filters. A notification with an
		/// empty property name means a general refresh. "ActiveFilter" means the active filter
		/// changed. "#CustomUIFilterUserDefined" means a user-defined filter became available. Any
		/// other property name is ignored.
		/// </summary>
		void CustomUIFilters_PropertyChanged(object sender, PropertyChangedEventArgs e) {
			if(templateSelectorContainer == null) return;
			CustomUIFilterType activeFilterType = CustomUIFilters.ActiveFilter.GetID();
			CustomUIFilterType userDefinedOrDefaultFilterType = GetUserDefinedOrDefaultFilter(CustomUIFilters).GetID();
			// Example: after a general refresh with the active filter of kind UserDefined,
			// GetUserDefinedOrDefaultFilter returns that same filter, so UserDefined is selected
			// and the editors are kept. If the fallback resolves to Default, the single-value
			// editors are cleared instead.
			if(string.IsNullOrEmpty(e.PropertyName) && activeFilterType == userDefinedOrDefaultFilterType) {
				templateSelectorContainer.SelectedItem = userDefinedOrDefaultFilterType;
				if(userDefinedOrDefaultFilterType == CustomUIFilterType.Default) ClearEditors();
				return;
			}
			if(e.PropertyName == "ActiveFilter") {
				// If the selection differs, it is moved to the active kind and the editors are
				// left alone. Only when the selection already matches are the current template's
				// editors refreshed from the active filter's value.
				if(templateSelectorContainer.SelectedItem != activeFilterType) {
					templateSelectorContainer.SelectedItem = activeFilterType;
					return;
				}
				UpdateEditors(CustomUIFilters.ActiveFilter.Value);
				return;
			}
			if(e.PropertyName == "#CustomUIFilterUserDefined") {
				// A user-defined filter is added to the selector only when it exists and the
				// filters allow it. Afterwards it is selected only if the active filter is now
				// that same kind.
				var userFilter = CustomUIFilters[CustomUIFilterType.UserDefined];
				if(userFilter != null && CustomUIFilters.AllowFilter(userFilter)) {
					templateSelectorContainer.AddItem(userFilter);
					userDefinedOrDefaultFilterType = GetUserDefinedOrDefaultFilter(CustomUIFilters).GetID();
					if(activeFilterType == userDefinedOrDefaultFilterType) templateSelectorContainer.SelectedItem = userDefinedOrDefaultFilterType;
					return;
				}
			}
		}
		/// <summary>
		/// Reacts only to "#MemberBindings" and only while a selector exists. Every remembered
		/// lookup re-queries its data source. Then the loading state started by
		/// SetupTemplateSelector is ended, at most once.
		/// </summary>
		void MetricAttributes_PropertyChanged(object sender, PropertyChangedEventArgs e) {
			if(templateSelectorContainer == null || e.PropertyName != "#MemberBindings") return;
			foreach(var i in updateMemberBindingsActions) UpdateEditorDataBinding(i);
			if(isLoadingStarted) templateSelectorContainer.EndLoading();
			isLoadingStarted = false;
		}
		/// <summary>
		/// Returns the active filter when it is user-defined. Otherwise it looks up the default
		/// kind from the user options, or from the options when no user options exist. When that
		/// kind is absent from the filters, it falls back to the default kind computed from the
		/// filters' own kind and the metric's data type.
		/// </summary>
		ICustomUIFilter GetUserDefinedOrDefaultFilter(ICustomUIFilters filters) {
			var userDefinedFilter = GetActiveUserFilter(filters);
			if(userDefinedFilter == null) {
				var activeOptions = filters.UserOptions ?? filters.Options;
				userDefinedFilter = filters[activeOptions.DefaultFilterType] ??
									filters[CustomUIFiltersOptions.GetDefaultFilterType(filters.GetID(), filters.Metric.Type)];
			}
			return userDefinedFilter;
		}
		/// <summary>
		/// Yields the active filter only when its ID is UserDefined and null for every other kind,
		/// so the caller knows to fall back to a default.
		/// </summary>
		ICustomUIFilter GetActiveUserFilter(ICustomUIFilters filters) {
			var activeFilter = filters.ActiveFilter;
			if(activeFilter.GetID() != CustomUIFilterType.UserDefined) return null;
			return activeFilter;
		}
		/// <summary>
		/// Both the properties object and the filters are needed. The template lookup reads
		/// FiltersType from the properties, and the editors read the metric from the filters.
		/// </summary>
		protected virtual bool IsActive => Properties != null && CustomUIFilters != null;
		/// <summary>
		/// Builds the selector only on the first activation. After that, InitializeTemplateSelector
		/// returns immediately.
		/// </summary>
		protected virtual void OnCustomUIFiltersChanged() {
			if(CustomUIFilters == null) return;
			if(IsActive) {
				InitializeTemplateSelector();
			}
		}
		/// <summary>
		/// Non-null only when the properties are a RepositoryItemCustomUIFiltersContainerEdit whose
		/// owner edit is a CustomUIFiltersContainerEdit. A null result makes GetTemplate fall back
		/// to the display service or the default provider.
		/// </summary>
		public ICustomUIFilterTemplateProvider TemplateProvider {
			get {
				var repositoryItem = Properties as RepositoryItemCustomUIFiltersContainerEdit;
				var ownerEdit = repositoryItem != null && repositoryItem.OwnerEdit != null ? repositoryItem.OwnerEdit as CustomUIFiltersContainerEdit : null;
				return ownerEdit != null ? ownerEdit.TemplateProvider : null;
			}
		}
		/// <summary>
		/// Resolved through the same owner-edit chain as TemplateProvider. A null result lets
		/// CreateTemplateSelectorContainer fall through to the display service or the default
		/// provider.
		/// </summary>
		public ICustomUIFiltersTemplateSelectorContainerProvider TemplateSelectorContainerProvider {
			get {
				var repositoryItem = Properties as RepositoryItemCustomUIFiltersContainerEdit;
				var ownerEdit = repositoryItem != null && repositoryItem.OwnerEdit != null ? repositoryItem.OwnerEdit as CustomUIFiltersContainerEdit : null;
				return ownerEdit != null ? ownerEdit.TemplateSelectorContainerProvider : null;
			}
		}
		/// <summary>
		/// Exposes the selector's own control, the one docked into the owner edit. It is not the
		/// selector's inner TemplateContainer, which is where templates are parented.
		/// </summary>
		public System.Windows.Forms.Control TemplateContainer => templateSelectorContainer != null
			? templateSelectorContainer.Control
			: null;
		protected System.Windows.Forms.Control Template => templateCore;
		/// <summary>
		/// Runs at most once per selector instance. Setup is skipped when no container could be
		/// obtained.
		/// </summary>
		void InitializeTemplateSelector() {
			if(templateSelectorContainer != null) return;
			if(EnsureTemplateSelectorContainer()) SetupTemplateSelector();
		}
		/// <summary>
		/// The order is needed. The selected filter's edit is ended while the selector still
		/// exists, because ForceEndEdit reads its SelectedItem. The selection handler is then
		/// detached so disposal cannot trigger a template rebuild. The template is disposed before
		/// the container that parents it.
		/// </summary>
		void DestroyTemplateSelector() {
			ForceEndEdit();
			EndTrackingTemplateChange();
			DestroyTemplate();
			DestroyTemplateSelectorContainer();
		}
		/// <summary>
		/// Starts tracking selection changes before the initial selection is set. If the display
		/// lookup reports its data as not loaded, the selector enters a loading state, which the
		/// "#MemberBindings" handler ends. Editors are filled immediately only when the active
		/// value exists and is not the default.
		/// </summary>
		void SetupTemplateSelector() {
			StartTrackingTemplateChange();
			var displayAttributes = CustomUIFilters.Metric.Attributes as IDisplayMetricAttributes;
			var lookup = displayAttributes?.DataItemsLookup as ExcelFilteringDataEventArgs;
			if(lookup != null) {
				isLoadingStarted = lookup.IsNotLoaded;
				if(isLoadingStarted) templateSelectorContainer.StartLoading();
			}
			var filter = CustomUIFilters.ActiveFilter;
			// Any filter whose ParentGroup is "Period" selects the single Period item rather than
			// its own ID. For example, a date-period filter from that group shows the Period
			// template.
			templateSelectorContainer.SelectedItem = filter.ParentGroup == "Period" ? CustomUIFilterType.Period : filter.GetID();
			UpdateTemplate();
			if(filter.Value != null && !filter.Value.IsDefault) UpdateEditors(filter.Value);
		}
		void StartTrackingTemplateChange() {
			if(templateSelectorContainer != null) templateSelectorContainer.SelectedItemChanged += templateSelectorContainer_SelectedItemChanged;
		}
		void EndTrackingTemplateChange() {
			if(templateSelectorContainer != null) templateSelectorContainer.SelectedItemChanged -= templateSelectorContainer_SelectedItemChanged;
		}
		/// <summary>
		/// Creates the container through the virtual factory, docks it to fill its parent and
		/// scales its size limits for touch UI. It adds a one-shot HandleCreated hook, fills the
		/// items and attaches the container to the owner edit. The return value reports whether a
		/// container now exists.
		/// </summary>
		bool EnsureTemplateSelectorContainer() {
			if(templateSelectorContainer == null) {
				templateSelectorContainer = CreateTemplateSelectorContainer();
				templateSelectorContainer.Control.Dock = System.Windows.Forms.DockStyle.Fill;
				ScaleForTouchUI(templateSelectorContainer.Control as XtraUserControl);
				templateSelectorContainer.Control.HandleCreated += Control_HandleCreated;
				EnsureTemplateSelectorItems();
				EnsureTemplateSelectorParent();
			}
			return templateSelectorContainer != null;
		}
		void DestroyTemplateSelectorContainer() {
			if(templateSelectorContainer != null) templateSelectorContainer.Dispose();
			templateSelectorContainer = null;
		}
		/// <summary>
		/// Detaches itself first, so only the first handle creation asks the owner edit to process
		/// a properties change with the selector in place. Nothing happens when the properties are
		/// not a RepositoryItem with an owner edit.
		/// </summary>
		void Control_HandleCreated(object sender, EventArgs e) {
			templateSelectorContainer.Control.HandleCreated -= Control_HandleCreated;
			var repositoryItem = Properties as RepositoryItem;
			if(repositoryItem != null && repositoryItem.OwnerEdit != null) {
				var owner = repositoryItem.OwnerEdit;
				owner.OnPropertiesChanged(true);
			}
		}
		/// <summary>
		/// Fills the selector only while it is empty, so a reused container keeps its items. Groups
		/// and their filters are added in enumeration order, and filters that AllowFilter rejects
		/// are skipped.
		/// </summary>
		void EnsureTemplateSelectorItems() {
			if(templateSelectorContainer.Count == 0) {
				foreach(var group in CustomUIFilters.Groups) {
					foreach(var filter in group) {
						if(CustomUIFilters.AllowFilter(filter)) templateSelectorContainer.AddItem(filter);
					}
				}
			}
		}
		/// <summary>
		/// Without a RepositoryItem owner edit, the container control is left without a parent
		/// here.
		/// </summary>
		void EnsureTemplateSelectorParent() {
			var repositoryItem = Properties as RepositoryItem;
			if(repositoryItem != null && repositoryItem.OwnerEdit != null) templateSelectorContainer.Control.Parent = repositoryItem.OwnerEdit;
		}
		/// <summary>
		/// The HandleCreated subscription stays attached for the template's lifetime.
		/// Template_HandleCreated filters out handle recreation, so editors are set up on the first
		/// handle creation but not again on a recreation. Returns whether a template was produced.
		/// </summary>
		bool CreateTemplate() {
			templateCore = GetTemplate();
			if(Template != null) {
				Template.Dock = System.Windows.Forms.DockStyle.Fill;
				ScaleForTouchUI(Template as XtraUserControl);
				Template.HandleCreated += Template_HandleCreated;
			}
			return Template != null;
		}
		/// <summary>
		/// Acts only when the control is an XtraUserControl that implements IXtraResizableControl
		/// and its look and feel is in touch UI mode. A non-XtraUserControl arrives as null, fails
		/// the cast and is left alone. Only bounds that are already set (non-empty) are replaced,
		/// and they are scaled from the control's MinSize and MaxSize.
		/// </summary>
		static void ScaleForTouchUI(XtraUserControl container) {
			var resizable = container as Utils.Controls.IXtraResizableControl;
			if(resizable != null && container.LookAndFeel.GetTouchUI()) {
				var touchScaleFactor = container.LookAndFeel.GetTouchScaleFactor();
				if(!container.MinimumSize.IsEmpty) container.MinimumSize = ScaleForTouchUISize(resizable.MinSize, touchScaleFactor);
				if(!container.MaximumSize.IsEmpty) container.MaximumSize = ScaleForTouchUISize(resizable.MaxSize, touchScaleFactor);
			}
		}
		/// <summary>
		/// Each dimension is multiplied and truncated toward zero. For example, 101 x 40 at factor
		/// 1.5 gives 151.5 and 60, which become 151 x 60.
		/// </summary>
		static Size ScaleForTouchUISize(Size size, float touchScaleFactor) => new Size((int)(size.Width * touchScaleFactor), (int)(size.Height * touchScaleFactor));
		/// <summary>
		/// OnReleaseTemplate runs while the template and its editors are still alive. The
		/// HandleCreated hook is then removed, the template is disposed and the reference is
		/// cleared. Calling this with no template does nothing.
		/// </summary>
		void DestroyTemplate() {
			if(Template != null) {
				OnReleaseTemplate();
				Template.HandleCreated -= Template_HandleCreated;
				Template.Dispose();
				templateCore = null;
			}
		}
		/// <summary>
		/// Skips handle recreation so editor setup, including the EditValueChanged hooks it adds,
		/// is not repeated on the same controls.
		/// </summary>
		void Template_HandleCreated(object sender, EventArgs e) {
			if(!Template.RecreatingHandle) OnApplyTemplate();
		}
		/// <summary>
		/// Providers are tried in order: the owner edit's provider, then the display templates
		/// service, then the default singleton. Because the service step itself returns the default
		/// when no service exists, the final fallback is used only when the service yields an
		/// incompatible object.
		/// </summary>
		protected virtual ICustomUIFiltersTemplateSelectorContainer CreateTemplateSelectorContainer() {
			var provider = TemplateSelectorContainerProvider ?? GetDisplayTemplateSelectorContainerProvider() ?? DefaultCustomUIFiltersTemplateSelectorContainerProvider.Instance;
			return provider.GetTemplateSelectorContainer();
		}
		/// <summary>
		/// Uses the same provider order as the selector container. The template is chosen by the
		/// filters kind from the properties and the kind currently selected in the selector, so the
		/// selector must exist and FiltersType must be set first.
		/// </summary>
		protected virtual System.Windows.Forms.Control GetTemplate() {
			var provider = TemplateProvider ?? GetDisplayTemplateProvider() ?? DefaultCustomUIFilterTemplateProvider.Instance;
			return provider.GetTemplate(GetFiltersType(), GetActiveFilterType());
		}
		/// <summary>
		/// Returns the default provider when no service is available. It returns null when the
		/// service hands back something that is not a selector container provider.
		/// </summary>
		ICustomUIFiltersTemplateSelectorContainerProvider GetDisplayTemplateSelectorContainerProvider() {
			IDisplayTemplatesService displayTemplatesService = GetDisplayTemplatesService();
			if(displayTemplatesService == null)
				return DefaultCustomUIFiltersTemplateSelectorContainerProvider.Instance;
			return displayTemplatesService.GetCustomUIFiltersTemplateSelectorContainerProvider() as ICustomUIFiltersTemplateSelectorContainerProvider;
		}
		/// <summary>
		/// Same pattern as the selector provider: the default when no service is found, and null
		/// when the service's object has the wrong type.
		/// </summary>
		ICustomUIFilterTemplateProvider GetDisplayTemplateProvider() {
			IDisplayTemplatesService displayTemplatesService = GetDisplayTemplatesService();
			if(displayTemplatesService == null)
				return DefaultCustomUIFilterTemplateProvider.Instance;
			return displayTemplatesService.GetCustomUIFilterTemplateProvider() as ICustomUIFilterTemplateProvider;
		}
		IDisplayTemplatesService GetDisplayTemplatesService() =>
			GetDisplayTemplatesService(Properties as ICustomUIFiltersPropertiesEx);
		/// <summary>
		/// A null provider, which also covers properties that are not ICustomUIFiltersPropertiesEx,
		/// yields null. So does a service entry of another type.
		/// </summary>
		static IDisplayTemplatesService GetDisplayTemplatesService(IServiceProvider serviceProvider) {
			if(serviceProvider == null)
				return null;
			return serviceProvider.GetService(typeof(IDisplayTemplatesService)) as IDisplayTemplatesService;
		}
		/// <summary>
		/// Always disposes the old template first. The owner edit is notified only when a new
		/// template was created, so a null result leaves no template shown.
		/// </summary>
		void UpdateTemplate() {
			DestroyTemplate();
			if(CreateTemplate()) OnTemplateChanged();
		}
		/// <summary>
		/// FiltersType must be set on the properties. An unset value throws NotSupportedException
		/// instead of guessing a kind.
		/// </summary>
		CustomUIFiltersType GetFiltersType() {
			if(Properties.FiltersType.HasValue)
				return Properties.FiltersType.Value;
			throw new NotSupportedException("Invalid FiltersType");
		}
		CustomUIFilterType GetActiveFilterType() => templateSelectorContainer.SelectedItem;
		protected TEditor GetTemplatedEditor<TEditor>(string name) where TEditor : BaseEdit => GetTemplatedChild<TEditor>(name);
		/// <summary>
		/// Searches the template's whole control tree by name and keeps the first match of the
		/// requested type. A DateEdit is also a ButtonEdit, so a DateEdit named "Part_Value"
		/// satisfies both the ButtonEdit and the DateEdit queries. Returns null when there is no
		/// template or no match.
		/// </summary>
		protected TChild GetTemplatedChild<TChild>(string name) where TChild : System.Windows.Forms.Control {
			if(Template == null) return null;
			return Template.Controls.Find(name, true).FirstOrDefault(c => c is TChild) as TChild;
		}
		/// <summary>
		/// Without a RepositoryItem owner edit, the new template is never parented. With one, it is
		/// placed in the selector's TemplateContainer and the owner edit is asked to process a
		/// properties change.
		/// </summary>
		void OnTemplateChanged() {
			var repositoryItem = Properties as RepositoryItem;
			if(repositoryItem == null || repositoryItem.OwnerEdit == null) return;
			var owner = repositoryItem.OwnerEdit;
			if(Template != null) Template.Parent = templateSelectorContainer.TemplateContainer;
			owner.OnPropertiesChanged(true);
		}
		/// <summary>
		/// Starts editing the newly selected filter in the selector. When the edit task completes,
		/// the continuation runs on the UI scheduler: a null result removes the template, and a
		/// true or false result rebuilds it for the current selection. A selection with no matching
		/// filter does nothing.
		/// </summary>
		void templateSelectorContainer_SelectedItemChanged(object sender, EventArgs e) {
			var filter = CustomUIFilters[templateSelectorContainer.SelectedItem];
			if(filter != null) {
				var scheduler = EnsureUIScheduller();
				filter.Edit(templateSelectorContainer).ContinueWith(a => {
					if(((Task<bool?>)a).Result == null) DestroyTemplate();
					else UpdateTemplate();
				}, scheduler);
			}
		}
		/// <summary>
		/// If the calling thread has no synchronization context, the selector's context is
		/// installed on the thread and remains there afterwards. A UI task scheduler bound to a
		/// WindowsFormsSynchronizationContext is then captured for the edit continuation.
		/// </summary>
		[SecuritySafeCritical]
		TaskScheduler EnsureUIScheduller() {
			if(System.Threading.SynchronizationContext.Current == null) {
				System.Threading.SynchronizationContext.SetSynchronizationContext(templateSelectorContainer.SynchronizationContext);
			}
			return SyncHelper.CaptureUITaskScheduler<System.Windows.Forms.WindowsFormsSynchronizationContext>(false);
		}
		/// <summary>
		/// Ends the edit of the filter the selector currently shows. Nothing happens when there is
		/// no selector or the selected kind has no filter.
		/// </summary>
		void ForceEndEdit() {
			var filter = templateSelectorContainer != null ? CustomUIFilters[templateSelectorContainer.SelectedItem] : null;
			if(filter != null) filter.EndEdit();
		}
		/// <summary>
		/// Each template contains a different set of named parts, and each setup runs only when its
		/// parts are found. The view model comes from the selector's TemplateContainer.Tag and may
		/// be null. Part_Values and Part_Children are set up first on their own. For a Custom
		/// filter those single setups attach no value handler, and SetupCustomEditors later wires
		/// all five custom parts together.
		/// </summary>
		protected virtual void OnApplyTemplate() {
			var dataType = CustomUIFilters.Metric.Type;
			var viewModel = templateSelectorContainer.TemplateContainer.Tag as ICustomUIFilterDialogViewModel;
			var valuesLookUp = GetTemplatedEditor<LookUpEdit>("Part_Values");
			if(valuesLookUp != null) SetupLookupEditor(viewModel, valuesLookUp);
			var valuesLookUp2 = GetTemplatedEditor<LookUpEdit>("Part_Values2");
			if(valuesLookUp2 != null) SetupLookupEditor(viewModel, valuesLookUp2);
			var valueText = GetTemplatedEditor<ButtonEdit>("Part_Value");
			if(valueText != null) SetupTextEditor(viewModel, valueText);
			var valueDate = GetTemplatedEditor<DateEdit>("Part_Value");
			// The date editor is wired only when a values lookup exists to carry the prompt, and
			// only when an InvisibleDateEdit is not bound to time-only or time-span data.
			if(valueDate != null && valuesLookUp != null && IsInvisibleDateEditActive(valueDate, valuesLookUp, dataType)) SetupDateEditor(viewModel, valueDate, valuesLookUp);
			var valueFrom = GetTemplatedEditor<LookUpEdit>("Part_FromValue");
			var valueTo = GetTemplatedEditor<LookUpEdit>("Part_ToValue");
			if(valueFrom != null && valueTo != null) SetupRangeEditors(viewModel, valueFrom, valueTo);
			var valueFromDate = GetTemplatedEditor<DateEdit>("Part_FromDateValue");
			var valueToDate = GetTemplatedEditor<DateEdit>("Part_ToDateValue");
			var valueFromDates = GetTemplatedEditor<LookUpEdit>("Part_DateValues");
			var valueToDates = GetTemplatedEditor<LookUpEdit>("Part_DateValues2");
			if(valueFromDate != null && valueToDate != null && valueFromDates != null && valueToDates != null)
				SetupDateRangeEditors(viewModel, valueFromDate, valueFromDates, valueToDate, valueToDates);
			var criteriaChildren1 = GetTemplatedEditor<LookUpEdit>("Part_Children");
			if(criteriaChildren1 != null) SetupChildren(viewModel, criteriaChildren1);
			var criteriaChildren2 = GetTemplatedEditor<LookUpEdit>("Part_Children2");
			if(criteriaChildren2 != null) SetupChildren(viewModel, criteriaChildren2);
			var criteriaGroup = GetTemplatedEditor<RadioGroup>("Part_Criteria");
			if(valuesLookUp != null && valuesLookUp2 != null && criteriaChildren1 != null && criteriaChildren2 != null && criteriaGroup != null)
				SetupCustomEditors(viewModel, valuesLookUp, valuesLookUp2, criteriaChildren1, criteriaChildren2, criteriaGroup);
			var numberCount = GetTemplatedEditor<SpinEdit>("Part_SequenceValue");
			var numberType = GetTemplatedEditor<ImageComboBoxEdit>("Part_SequenceType");
			if(numberType != null && numberCount != null) SetupSequence(viewModel, numberCount, numberType);
			var periodsDate = GetTemplatedChild<CheckedListBoxControl>("Part_DatePeriods");
			if(periodsDate != null) SetupDatePeriods(viewModel, periodsDate);
			var periodsUser = GetTemplatedChild<CheckedListBoxControl>("Part_UserDefinedFilters");
			if(periodsUser != null) SetupUserDefinedFilters(viewModel, periodsUser);
		}
		/// <summary>
		/// Extension point that runs just before the template is disposed, while its editors are
		/// still reachable. It is empty here.
		/// </summary>
		protected virtual void OnReleaseTemplate() {
		}
		/// <summary>
		/// Resets only the single-value parts. A DateEdit named "Part_Value" is found by both the
		/// ButtonEdit and the DateEdit lookups, so it is cleared twice, with the same result.
		/// </summary>
		void ClearEditors() {
			var valuesLookUp = GetTemplatedEditor<LookUpEdit>("Part_Values");
			if(valuesLookUp != null) valuesLookUp.SyncEditValue(null);
			var valueText = GetTemplatedEditor<ButtonEdit>("Part_Value");
			if(valueText != null) valueText.SyncEditValue(null);
			var valueDate = GetTemplatedEditor<DateEdit>("Part_Value");
			if(valueDate != null) valueDate.SyncEditValue(null);
		}
		/// <summary>
		/// Follows the part discovery of OnApplyTemplate, but only pushes the filter value into the
		/// editors and attaches no handlers. A null value clears the lookup and the date edits,
		/// while the other sync methods return and leave their editors unchanged.
		/// </summary>
		void UpdateEditors(ICustomUIFilterValue value) {
			var dataType = CustomUIFilters.Metric.Type;
			var valuesLookUp = GetTemplatedEditor<LookUpEdit>("Part_Values");
			if(valuesLookUp != null) SyncLookupValue(value, valuesLookUp);
			var valueText = GetTemplatedEditor<ButtonEdit>("Part_Value");
			if(valueText != null && IsInvisibleDateEditActive(valueText, valuesLookUp, dataType)) valueText.SyncEditValue(value?.Value);
			var valueDate = GetTemplatedEditor<DateEdit>("Part_Value");
			if(valueDate != null && IsInvisibleDateEditActive(valueDate, valuesLookUp, dataType)) valueDate.SyncEditValue(value?.Value);
			var valueFrom = GetTemplatedEditor<LookUpEdit>("Part_FromValue");
			var valueTo = GetTemplatedEditor<LookUpEdit>("Part_ToValue");
			if(valueFrom != null && valueTo != null) SyncRangeValue(value, valueFrom, valueTo);
			var numberCount = GetTemplatedEditor<SpinEdit>("Part_SequenceValue");
			var numberType = GetTemplatedEditor<ImageComboBoxEdit>("Part_SequenceType");
			if(numberType != null && numberCount != null) SyncSequence(value, numberCount, numberType);
			var periodsDate = GetTemplatedChild<CheckedListBoxControl>("Part_DatePeriods");
			if(periodsDate != null) SyncDatePeriods(value, periodsDate);
			var valueFromDate = GetTemplatedEditor<DateEdit>("Part_FromDateValue");
			var valueToDate = GetTemplatedEditor<DateEdit>("Part_ToDateValue");
			var valueFromDates = GetTemplatedEditor<LookUpEdit>("Part_DateValues");
			var valueToDates = GetTemplatedEditor<LookUpEdit>("Part_DateValues2");
			if(valueFromDate != null && valueToDate != null && valueFromDates != null && valueToDates != null)
				SyncRangeValue(value, valueFromDates, valueToDates, valueFromDate, valueToDate);
			var criteriaChildren1 = GetTemplatedEditor<LookUpEdit>("Part_Children");
			if(criteriaChildren1 != null) SyncChildren(value, criteriaChildren1);
			var custom2 = GetTemplatedChild<CheckedListBoxControl>("Part_UserDefinedFilters");
			if(custom2 != null) SyncUserDefinedFilters(value, custom2);
			var criteriaGroup = GetTemplatedEditor<RadioGroup>("Part_Criteria");
			var valuesLookUp2 = GetTemplatedEditor<LookUpEdit>("Part_Values2");
			var criteriaChildren2 = GetTemplatedEditor<LookUpEdit>("Part_Children2");
			if(valuesLookUp != null && valuesLookUp2 != null && criteriaChildren1 != null && criteriaChildren2 != null && criteriaGroup != null)
				SyncCustomValue(value, valuesLookUp, valuesLookUp2, criteriaChildren1, criteriaChildren2, criteriaGroup);
		}
		/// <summary>
		/// Returns false only when an InvisibleDateEdit sits next to an existing lookup whose
		/// effective type is time-only or time-span. The effective type is the lookup's ColumnType
		/// or, failing that, the given type. Example: an InvisibleDateEdit with a null ColumnType
		/// and a TimeSpan metric gives false. A plain DateEdit always gives true.
		/// </summary>
		static bool IsInvisibleDateEditActive(ButtonEdit value, LookUpEdit lookUp, Type valueType) {
			if(value is InvisibleDateEdit && lookUp != null) {
				var dataType = lookUp.Properties.ColumnType ?? valueType;
				if(DefaultEditorsRepository.IsTimeOnly(dataType)) return false;
				if(DefaultEditorsRepository.IsTimeSpan(dataType)) return false;
			}
			return true;
		}
		/// <summary>
		/// Re-reads the view model from the TemplateContainer's Tag each time. A remembered name
		/// that has no LookUpEdit in the current template is skipped.
		/// </summary>
		void UpdateEditorDataBinding(string name) {
			var viewModel = templateSelectorContainer.TemplateContainer.Tag as ICustomUIFilterDialogViewModel;
			var edit = GetTemplatedEditor<LookUpEdit>(name);
			if(edit != null) UpdateLookupEditorDataSource(viewModel, edit);
		}
		/// <summary>
		/// A null type is never integral, and integral types that DefaultEditorsRepository marks as
		/// incompatible with Int32 are excluded as well.
		/// </summary>
		static bool IsIntegerValueType(Type valueType) {
			if(valueType == null) return false;
			if(DefaultEditorsRepository.IsIncompatibleWithInt32(valueType)) return false;
			return DefaultEditorsRepository.IsInteger(valueType);
		}
		/// <summary>
		/// A null type is treated as non-floating-point, so callers use the plain edit value.
		/// </summary>
		static bool IsFloatOrDoubleValueType(Type valueType) {
			if(valueType == null) return false;
			return DefaultEditorsRepository.IsFloatingPoint(valueType);
		}
		/// <summary>
		/// Identity getter: it returns the edit value unchanged. The mask-aware helpers use it when
		/// no integral parsing is wanted.
		/// </summary>
		static readonly Func<Type, object, object> GetEditValue = (valueType, editValue) => editValue;
		/// <summary>
		/// Unwraps a nullable type, so int? is handled as int. A null parse result stays null
		/// instead of being passed to ConvertValue.
		/// </summary>
		static object GetIntegerEditValue(BaseEdit edit, Type valueType) {
			valueType = Nullable.GetUnderlyingType(valueType) ?? valueType;
			var value = FilterUIEditorTemplateContainer.GetIntegerValue(valueType, edit.EditValue);
			if(value == null) return null;
			return FilterUIEditorTemplateContainer.ConvertValue(valueType, value);
		}
		/// <summary>
		/// A null edit value is returned as null. Anything else is converted to the underlying
		/// non-nullable type.
		/// </summary>
		static object GetFloatOrDoubleEditValue(BaseEdit edit, Type valueType) {
			valueType = Nullable.GetUnderlyingType(valueType) ?? valueType;
			var value = edit.EditValue;
			if(value == null) return null;
			return FilterUIEditorTemplateContainer.ConvertValue(valueType, value);
		}
		/// <summary>
		/// True when the value's runtime type is the target or can be assigned to it. A null value
		/// counts as object, so it is accepted only for object targets. Example: target int with a
		/// boxed 5 gives true, and target int with the string "5" gives false.
		/// </summary>
		static bool AcceptValue(Type valueType, object editValue) {
			var valueArgType = editValue != null ? editValue.GetType() : typeof(object);
			valueArgType = Nullable.GetUnderlyingType(valueArgType) ?? valueArgType;
			return valueArgType == valueType || valueType.IsAssignableFrom(valueArgType);
		}
		/// <summary>
		/// Parses the lookup's edit value as an integer before the mask-aware acceptance check.
		/// </summary>
		static bool TryGetIntegerEditValue(LookUpEdit lookup, Type valueType, out object editValue) {
			return TryGetEditValueFromEditMask(lookup, valueType, out editValue, FilterUIEditorTemplateContainer.GetIntegerValue);
		}
		/// <summary>
		/// Passes the lookup's edit value through unchanged, leaving conversion to the mask
		/// fallback.
		/// </summary>
		static bool TryGetFloatOrDoubleEditValue(LookUpEdit lookup, Type valueType, out object editValue) {
			return TryGetEditValueFromEditMask(lookup, valueType, out editValue, GetEditValue);
		}
		/// <summary>
		/// The view model receives the value only when acceptance or conversion succeeded. A failed
		/// conversion leaves the previous result in place.
		/// </summary>
		static void TrySetEditValueAsResult(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup, Type valueType) {
			var editValue = lookup.EditValue;
			if(!TryGetEditValueFromEditMask(lookup, valueType, out editValue, GetEditValue)) return;
			if(viewModel != null) viewModel.SetResult(editValue);
		}
		/// <summary>
		/// Writes the converted lookup values into slots 1 and 4 of the array the caller passed in,
		/// then hands the whole array and the parameter's children to the view model. A failure on
		/// either lookup stops before SetResult.
		/// </summary>
		static void TrySetEditorValuesAsResult(ICustomUIFilterDialogViewModel viewModel, object[] editorValues, LookUpEdit lookup1, LookUpEdit lookup2, Type valueType) {
			if(!TryGetEditValueFromEditMask(lookup1, valueType, out editorValues[1], GetEditValue)) return;
			if(!TryGetEditValueFromEditMask(lookup2, valueType, out editorValues[4], GetEditValue)) return;
			if(viewModel != null) viewModel.SetResult(editorValues, viewModel.Parameter.Children);
		}
		static void TrySetEditorValuesAsResult(ICustomUIFilterDialogViewModel viewModel, LookUpEdit fromLookup, LookUpEdit toLookup, Type valueType) {
			var fromEditValue = fromLookup.EditValue;
			if(!TryGetEditValueFromEditMask(fromLookup, valueType, out fromEditValue, GetEditValue)) return;
			var toEditValue = toLookup.EditValue;
			if(!TryGetEditValueFromEditMask(toLookup, valueType, out toEditValue, GetEditValue)) return;
			if(viewModel != null) viewModel.SetResult(fromEditValue, toEditValue);
		}
		/// <summary>
		/// Accepts the value when it already matches the type. Otherwise, for a standard, masked,
		/// non-string lookup whose mask does not match or whose value is still text, the value is
		/// converted. Example: target int with the text "42" yields 42, while text that throws
		/// during conversion returns false. In every other case the value is returned unconverted
		/// with true.
		/// </summary>
		static bool TryGetEditValueFromEditMask(LookUpEdit lookup, Type valueType, out object editValue, Func<Type, object, object> getValue) {
			valueType = Nullable.GetUnderlyingType(valueType) ?? valueType;
			if(AcceptValue(valueType, editValue = getValue(valueType, lookup.EditValue))) return true;
			if(lookup.Properties.TextEditStyle == TextEditStyles.Standard && lookup.Properties.UseMaskedInput && valueType != typeof(string)) {
				if(!lookup.IsEditMaskMatch || editValue is string) {
					try {
						editValue = editValue != null ? FilterUIEditorTemplateContainer.ConvertValue(valueType, editValue) : null;
					}
					catch { return false; }
				}
			}
			return true;
		}
		/// <summary>
		/// Fills an operator lookup from the parameter's child filters, using FilterType as the
		/// value and FilterName as the text. For Custom filters the value and handler are left to
		/// SetupCustomEditors. Otherwise any change becomes the result directly.
		/// </summary>
		void SetupChildren(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup) {
			lookup.Properties.BeginUpdate();
			lookup.Properties.NullText = string.Empty;
			lookup.Properties.NullValuePrompt = FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.CriteriaOperatorRequired);
			lookup.Properties.DataSource = viewModel != null && viewModel.Parameter != null ? viewModel.Parameter.Children : null;
			lookup.Properties.ValueMember = "FilterType";
			lookup.Properties.DisplayMember = "FilterName";
			lookup.Properties.ShowHeader = false;
			lookup.Properties.Columns.Add(new LookUpColumnInfo("FilterName"));
			if(viewModel != null && viewModel.FilterType != CustomUIFilterType.Custom) lookup.SyncEditValue(viewModel.Parameter != null ? viewModel.Parameter.Value : null);
			lookup.Properties.EndUpdate();
			if(viewModel != null && viewModel.FilterType != CustomUIFilterType.Custom) lookup.EditValueChanged += (s, e) => viewModel.SetResult(lookup.EditValue);
		}
		/// <summary>
		/// Custom and Period values carry no single operator for this lookup, so the lookup is left
		/// as it is.
		/// </summary>
		void SyncChildren(ICustomUIFilterValue value, LookUpEdit lookup) {
			if(value == null || value.FilterType == CustomUIFilterType.Custom) return;
			if(value.FilterType == CustomUIFilterType.Period) return;
			lookup.SyncEditValue(value.FilterType);
		}
		/// <summary>
		/// Runs only for Custom filters. An operator change may first restyle its paired value
		/// lookup, and every change rebuilds the five-slot result. The current value is synced
		/// before the handlers are attached, so that initial sync does not reach them.
		/// </summary>
		void SetupCustomEditors(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup1, LookUpEdit lookup2, LookUpEdit children1, LookUpEdit children2, RadioGroup groupCriteria) {
			if(viewModel == null || viewModel.FilterType != CustomUIFilterType.Custom) return;
			var descriptionLabel1 = GetTemplatedChild<LabelControl>("Part_FirstLabel");
			if(descriptionLabel1 != null) descriptionLabel1.Text = FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.CustomFilterFirstDescription);
			var descriptionLabel2 = GetTemplatedChild<LabelControl>("Part_SecondLabel");
			if(descriptionLabel2 != null) descriptionLabel2.Text = FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.CustomFilterLastDescription);
			EventHandler changeChildren = (s, e) => {
				if(AffectsTextEditStyle(CustomUIFilters.GetID())) {
					if(ReferenceEquals(s, children1)) CheckTextEditStyle(lookup1, children1);
					if(ReferenceEquals(s, children2)) CheckTextEditStyle(lookup2, children2);
				}
				SetCustomFilterValuesAsResult(viewModel, lookup1, lookup2, children1, children2, groupCriteria);
			};
			EventHandler changeValues = (s, e) => SetCustomFilterValuesAsResult(viewModel, lookup1, lookup2, children1, children2, groupCriteria);
			SyncCustomValue(viewModel.Parameter, lookup1, lookup2, children1, children2, groupCriteria);
			children1.EditValueChanged += changeChildren;
			lookup1.EditValueChanged += changeValues;
			groupCriteria.EditValueChanged += changeValues;
			children2.EditValueChanged += changeChildren;
			lookup2.EditValueChanged += changeValues;
		}
		/// <summary>
		/// Builds the result array [operator 1, value 1, group operator, operator 2, value 2]. The
		/// integral and floating-point checks decide whether to continue: a failed conversion of
		/// either value returns early. TrySetEditorValuesAsResult then refills slots 1 and 4 from
		/// the lookups and passes the array on.
		/// </summary>
		void SetCustomFilterValuesAsResult(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup1, LookUpEdit lookup2, LookUpEdit children1, LookUpEdit children2, RadioGroup groupCriteria) {
			var editorValues = new object[] { children1.EditValue, lookup1.EditValue, groupCriteria.EditValue, children2.EditValue, lookup2.EditValue };
			var valueType = CustomUIFilters.Metric.Type;
			if(IsIntegerValueType(valueType)) {
				if(!TryGetIntegerEditValue(lookup1, valueType, out editorValues[1])) return;
				if(!TryGetIntegerEditValue(lookup2, valueType, out editorValues[4])) return;
			}
			if(IsFloatOrDoubleValueType(valueType)) {
				if(!TryGetFloatOrDoubleEditValue(lookup1, valueType, out editorValues[1])) return;
				if(!TryGetFloatOrDoubleEditValue(lookup2, valueType, out editorValues[4])) return;
			}
			TrySetEditorValuesAsResult(viewModel, editorValues, lookup1, lookup2, valueType);
		}
		/// <summary>
		/// A null operator is treated as BeginsWith. Text filters allow typing only for textual
		/// operators and show the clear button only for non-textual, non-unary ones. The local
		/// clearButton is then nulled so the general rule below does not override that choice. Any
		/// unary operator disables the lookup and clears its prompt. Example: Text with IsNull
		/// gives a disabled text editor, a hidden clear button and an empty prompt.
		/// </summary>
		void CheckTextEditStyle(LookUpEdit lookup, LookUpEdit children) {
			var filterType = (CustomUIFilterType)(children.EditValue ?? CustomUIFilterType.BeginsWith);
			var clearButton = lookup.Properties.Buttons.FirstOrDefault(x => x.Kind == ButtonPredefines.Delete);
			var requiredUnaryFilter = IsUnaryFilter(filterType);
			lookup.Properties.BeginUpdate();
			if(CustomUIFilters.GetID() == CustomUIFiltersType.Value && !requiredUnaryFilter) lookup.Properties.NullValuePrompt = LookupNullValuePrompt;
			if(CustomUIFilters.GetID() == CustomUIFiltersType.Text) {
				var isTextualFilter = IsTextualFilter(filterType);
				lookup.Properties.TextEditStyle = isTextualFilter ? TextEditStyles.Standard : TextEditStyles.DisableTextEditor;
				EnsureTextualNullValuePrompt(filterType, lookup);
				if(clearButton != null) clearButton.Visible = !isTextualFilter && !requiredUnaryFilter;
				clearButton = null;
			}
			if(CustomUIFilters.GetID() == CustomUIFiltersType.DateTime) EnsureDateOrDurationOrTimeNullValuePrompt(filterType, lookup);
			if(clearButton != null) clearButton.Visible = !requiredUnaryFilter;
			lookup.Properties.Enabled = !requiredUnaryFilter;
			if(requiredUnaryFilter) lookup.Properties.NullValuePrompt = string.Empty;
			lookup.Properties.EndUpdate();
		}
		/// <summary>
		/// These four operators take no operand, so their value editors are disabled and left
		/// without a prompt.
		/// </summary>
		static bool IsUnaryFilter(CustomUIFilterType filterType) {
			return filterType == CustomUIFilterType.IsNull ||
				   filterType == CustomUIFilterType.IsNotNull ||
				   filterType == CustomUIFilterType.IsBlank ||
				   filterType == CustomUIFilterType.IsNotBlank;
		}
		/// <summary>
		/// Operators that compare text patterns. For Text filters they enable free typing in the
		/// value lookup.
		/// </summary>
		static bool IsTextualFilter(CustomUIFilterType filterType) {
			return filterType == CustomUIFilterType.Contains ||
				   filterType == CustomUIFilterType.DoesNotContain ||
				   filterType == CustomUIFilterType.BeginsWith ||
				   filterType == CustomUIFilterType.EndsWith ||
				   filterType == CustomUIFilterType.Like ||
				   filterType == CustomUIFilterType.NotLike ||
				   filterType == CustomUIFilterType.DoesNotEndWith ||
				   filterType == CustomUIFilterType.Matches;
		}
		/// <summary>
		/// Operators for which a date or time prompt asks for a concrete value rather than showing
		/// the input mask.
		/// </summary>
		static bool IsStrictDateFilter(CustomUIFilterType filterType) {
			return filterType == CustomUIFilterType.LaterThan ||
				   filterType == CustomUIFilterType.EarlierThan ||
				   filterType == CustomUIFilterType.NotEquals;
		}
		/// <summary>
		/// Only these filter kinds restyle their value lookups when an operator changes.
		/// </summary>
		static bool AffectsTextEditStyle(CustomUIFiltersType filtersType) {
			return filtersType == CustomUIFiltersType.Text ||
				   filtersType == CustomUIFiltersType.Value ||
				   filtersType == CustomUIFiltersType.DateTime;
		}
		/// <summary>
		/// A null or non-array value falls back to EmptyValues, which has an And group operator.
		/// Only five-slot arrays are applied, and the value lookups are restyled afterwards to fit
		/// the restored operators.
		/// </summary>
		void SyncCustomValue(ICustomUIFilterValue value, LookUpEdit lookup1, LookUpEdit lookup2, LookUpEdit children1, LookUpEdit children2, RadioGroup groupCriteria) {
			var values = value != null ? value.Value as object[] ?? EmptyValues : EmptyValues;
			if(values != null && values.Length == 5) {
				children1.SyncEditValue(values[0]);
				lookup1.SyncEditValue(values[1]);
				groupCriteria.SyncEditValue(values[2]);
				children2.SyncEditValue(values[3]);
				lookup2.SyncEditValue(values[4]);
				if(AffectsTextEditStyle(CustomUIFilters.GetID())) {
					CheckTextEditStyle(lookup1, children1);
					CheckTextEditStyle(lookup2, children2);
				}
			}
		}
		/// <summary>
		/// The prompt is set on the values lookup, not on the date edit. Changes are converted
		/// before SetResult: DateTimeOffset metrics wrap the edit's DateTime, DateOnly metrics keep
		/// only its date, and other metrics pass the raw value. With no view model, only the
		/// initial null value is set.
		/// </summary>
		void SetupDateEditor(ICustomUIFilterDialogViewModel viewModel, DateEdit value, LookUpEdit lookup) {
			if(viewModel != null) EnsureDateOrDurationOrTimeNullValuePrompt(viewModel.FilterType, lookup);
			value.EditValue = viewModel != null && viewModel.Parameter != null ? viewModel.Parameter.Value : null;
			if(viewModel != null) {
				var dataType = CustomUIFilters.Metric.Type;
				if(IsDateTimeOffsetBoundEditor(value, dataType))
					value.EditValueChanged += (s, e) => viewModel.SetResult(new DateTimeOffset(value.DateTime));
				else if(IsDateOnlyBoundEditor(value, dataType))
					value.EditValueChanged += (s, e) => viewModel.SetResult(DateOnly.FromDateTime(value.DateTime));
				else value.EditValueChanged += (s, e) => viewModel.SetResult(value.EditValue);
			}
		}
		/// <summary>
		/// True only for a DateEdit bound to a DateTimeOffset metric. This editor works with
		/// DateTime, so its value needs wrapping.
		/// </summary>
		static bool IsDateTimeOffsetBoundEditor(ButtonEdit value, Type valueType) => DefaultEditorsRepository.IsDateTimeOffset(valueType) && value is DateEdit;
		static bool IsDateOnlyBoundEditor(ButtonEdit value, Type valueType) => DefaultEditorsRepository.IsDateOnly(valueType) && value is DateEdit;
		/// <summary>
		/// Reads range attributes from the current metric so the prompt can tell durations, times
		/// and dates apart.
		/// </summary>
		void EnsureDateOrDurationOrTimeNullValuePrompt(CustomUIFilterType filterType, LookUpEdit lookup) {
			var attributes = CustomUIFilters.Metric.Attributes as IRangeMetricAttributes;
			EnsureDateOrTimeNullValuePrompt(filterType, lookup, attributes);
		}
		static string DateLookupNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeADateValue);
		static string DateNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.DateTimeMask);
		static string TimeLookupNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeATimeValue);
		static string TimeNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.TimeMask);
		static string DurationLookupNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeADurationValue);
		static string DurationNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.DurationHelpMask);
		/// <summary>
		/// Unary operators get no prompt. A time-span range asks for a duration, a time-only range
		/// for a time, and anything else for a date. If both flags are set, the time-only prompt
		/// wins because it is written last. Example: a time-span range with LaterThan gets the
		/// "must be a duration" text, and with Equals it gets the duration help mask.
		/// </summary>
		static void EnsureDateOrTimeNullValuePrompt(CustomUIFilterType filterType, LookUpEdit lookup, IRangeMetricAttributes attributes) {
			if(IsUnaryFilter(filterType)) return;
			if(attributes != null && (attributes.IsTimeSpanRange || attributes.IsTimeOnlyRange)) {
				if(attributes.IsTimeSpanRange) lookup.Properties.NullValuePrompt = IsStrictDateFilter(filterType) ? DurationLookupNullValuePrompt : DurationNullValuePrompt;
				if(attributes.IsTimeOnlyRange) lookup.Properties.NullValuePrompt = IsStrictDateFilter(filterType) ? TimeLookupNullValuePrompt : TimeNullValuePrompt;
			}
			else lookup.Properties.NullValuePrompt = IsStrictDateFilter(filterType) ? DateLookupNullValuePrompt : DateNullValuePrompt;
		}
		static string SelectADurationPrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeADurationValue);
		/// <summary>
		/// Time-only types ask for a time value, and every other type asks for a date value.
		/// </summary>
		static string GetSelectADateOrTimePrompt(Type valueType) {
			var localizerId = DefaultEditorsRepository.IsTimeOnly(valueType)
				? FilterUIElementLocalizerStringId.MustBeATimeValue
				: FilterUIElementLocalizerStringId.MustBeADateValue;
			return FilterUIElementLocalizer.GetString(localizerId);
		}
		/// <summary>
		/// The date edits are prompted with the range's from and to names when range attributes
		/// exist, and with the selection prompt otherwise. The lookups always use the selection
		/// prompt. Data sources are set before SetupRangeEditorsValues syncs values and attaches
		/// handlers.
		/// </summary>
		void SetupDateRangeEditors(ICustomUIFilterDialogViewModel viewModel, DateEdit valueFromDate, LookUpEdit valueFromDates, DateEdit valueToDate, LookUpEdit valueToDates) {
			var attributes = CustomUIFilters.Metric.Attributes as IRangeMetricAttributes;
			var valueType = CustomUIFilters.Metric.Type;
			var selectDateOrTimePrompt = attributes != null && attributes.IsTimeSpanRange ? SelectADurationPrompt : GetSelectADateOrTimePrompt(valueType);
			valueFromDate.Properties.NullValuePrompt = attributes != null ? attributes.FromName : selectDateOrTimePrompt;
			SetupLookupEditorDataSource(viewModel, valueFromDates);
			valueFromDates.Properties.NullValuePrompt = selectDateOrTimePrompt;
			valueToDate.Properties.NullValuePrompt = attributes != null ? attributes.ToName : selectDateOrTimePrompt;
			SetupLookupEditorDataSource(viewModel, valueToDates);
			valueToDates.Properties.NullValuePrompt = selectDateOrTimePrompt;
			SetupRangeEditorsValues(viewModel, valueFromDates, valueToDates, valueFromDate, valueToDate);
		}
		/// <summary>
		/// Result handlers are attached to the lookups, and the date edits only copy their values
		/// into them, converting to DateTimeOffset or DateOnly when both edits are bound to those
		/// types. The lookups' handlers then produce the result. Otherwise each date edit copies
		/// its raw value only when it is not an InvisibleDateEdit over time-only or time-span data.
		/// </summary>
		void SetupRangeEditorsValues(ICustomUIFilterDialogViewModel viewModel, LookUpEdit valueFromDates, LookUpEdit valueToDates, DateEdit valueFromDate, DateEdit valueToDate) {
			var valueType = CustomUIFilters.Metric.Type;
			SetupRangeEditorsValues(viewModel, valueFromDates, valueToDates);
			SyncRangeValue(viewModel.Parameter, valueFromDates, valueToDates, valueFromDate, valueToDate);
			if(IsDateTimeOffsetBoundEditor(valueFromDate, valueType) && IsDateTimeOffsetBoundEditor(valueToDate, valueType)) {
				valueFromDate.EditValueChanged += (s, e) => valueFromDates.EditValue = new DateTimeOffset(valueFromDate.DateTime);
				valueToDate.EditValueChanged += (s, e) => valueToDates.EditValue = new DateTimeOffset(valueToDate.DateTime);
			}
			else if(IsDateOnlyBoundEditor(valueFromDate, valueType) && IsDateOnlyBoundEditor(valueToDate, valueType)) {
				valueFromDate.EditValueChanged += (s, e) => valueFromDates.EditValue = DateOnly.FromDateTime(valueFromDate.DateTime);
				valueToDate.EditValueChanged += (s, e) => valueToDates.EditValue = DateOnly.FromDateTime(valueToDate.DateTime);
			}
			else {
				if(IsInvisibleDateEditActive(valueFromDate, valueFromDates, valueType)) valueFromDate.EditValueChanged += (s, e) => valueFromDates.EditValue = valueFromDate.EditValue;
				if(IsInvisibleDateEditActive(valueToDate, valueToDates, valueType)) valueToDate.EditValueChanged += (s, e) => valueToDates.EditValue = valueToDate.EditValue;
			}
		}
		/// <summary>
		/// Converts the range ends for the lookups only for DateTimeOffset, DateOnly and TimeOnly
		/// metrics. For other types neither lookup is written here, only the date edits. The value
		/// is expected to hold at least two elements. A null or non-array value clears both date
		/// edits.
		/// </summary>
		void SyncRangeValue(ICustomUIFilterValue value, LookUpEdit valueFromDates, LookUpEdit valueToDates, DateEdit valueFromDate, DateEdit valueToDate) {
			var values = value != null ? value.Value as object[] : null;
			if(values != null) {
				var valueType = CustomUIFilters.Metric.Type;
				if(DefaultEditorsRepository.IsDateTimeOffset(valueType)) {
					valueFromDates.SyncEditValue(GetDateTimeOffsetOrNull(values[0]));
					valueToDates.SyncEditValue(GetDateTimeOffsetOrNull(values[1]));
				}
				if(DefaultEditorsRepository.IsDateOnly(valueType)) {
					valueFromDates.SyncEditValue(GetDateOnlyOrNull(values[0]));
					valueToDates.SyncEditValue(GetDateOnlyOrNull(values[1]));
				}
				if(DefaultEditorsRepository.IsTimeOnly(valueType)) {
					valueFromDates.SyncEditValue(GetTimeOnlyOrNull(values[0]));
					valueToDates.SyncEditValue(GetTimeOnlyOrNull(values[1]));
				}
				if(IsInvisibleDateEditActive(valueFromDate, valueFromDates, valueType)) valueFromDate.SyncEditValue(values[0]);
				if(IsInvisibleDateEditActive(valueToDate, valueToDates, valueType)) valueToDate.SyncEditValue(values[1]);
			}
			else {
				valueFromDate.SyncEditValue(null);
				valueToDate.SyncEditValue(null);
			}
		}
		/// <summary>
		/// DateTime values are wrapped as DateTimeOffset. Null, existing DateTimeOffset values and
		/// any other type pass through unchanged.
		/// </summary>
		static object GetDateTimeOffsetOrNull(object value) {
			if(value is DateTimeOffset || value == null) return value;
			if(value is DateTime) return new DateTimeOffset((DateTime)value);
			return value;
		}
		/// <summary>
		/// DateTime values keep only their date part. Null and other types pass through unchanged.
		/// </summary>
		static object GetDateOnlyOrNull(object value) {
			if(value is DateOnly || value == null) return value;
			if(value is DateTime) return DateOnly.FromDateTime((DateTime)value);
			return value;
		}
		/// <summary>
		/// DateTime values keep only their time of day. Null and other types pass through
		/// unchanged.
		/// </summary>
		static object GetTimeOnlyOrNull(object value) {
			if(value is TimeOnly || value == null) return value;
			if(value is DateTime) return TimeOnly.FromDateTime((DateTime)value);
			return value;
		}
		/// <summary>
		/// Labels show the range's from and to names when they exist, and the localized
		/// between-operand text otherwise. A lookup repeats the range name as its prompt only when
		/// its label is missing. Example: with the FromName "Min" and a label present, the label
		/// reads "Min" and the lookup asks for a list value.
		/// </summary>
		void SetupRangeEditors(ICustomUIFilterDialogViewModel viewModel, LookUpEdit valueFrom, LookUpEdit valueTo) {
			var attributes = CustomUIFilters.Metric.Attributes as IRangeMetricAttributes;
			var labelFrom = GetTemplatedChild<LabelControl>("Part_FromLabel");
			if(labelFrom != null) labelFrom.Text = attributes != null ? attributes.FromName : FilteringLocalizer.GetString(FilteringLocalizerStringId.SecondOperandBetweenDescription);
			var labelTo = GetTemplatedChild<LabelControl>("Part_ToLabel");
			if(labelTo != null) labelTo.Text = attributes != null ? attributes.ToName : FilteringLocalizer.GetString(FilteringLocalizerStringId.ThirdOperandBetweenDescription);
			SetupLookupEditorDataSource(viewModel, valueFrom);
			valueFrom.Properties.NullValuePrompt = attributes != null && labelFrom == null ? attributes.FromName : FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeAListValue);
			SetupLookupEditorDataSource(viewModel, valueTo);
			valueTo.Properties.NullValuePrompt = attributes != null && labelTo == null ? attributes.ToName : FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeAListValue);
			SetupRangeEditorsValues(viewModel, valueFrom, valueTo);
		}
		/// <summary>
		/// One handler serves both ends, so any change sends both values together. For two lookups
		/// it is replaced by a mask-aware version that sends nothing while either end fails
		/// conversion. Nothing is wired without a view model.
		/// </summary>
		void SetupRangeEditorsValues(ICustomUIFilterDialogViewModel viewModel, BaseEdit valueFrom, BaseEdit valueTo) {
			if(viewModel == null) return;
			SyncRangeValue(viewModel.Parameter, valueFrom, valueTo);
			EventHandler changeValueFrom = (s, e) => {
				var valueType = CustomUIFilters.Metric.Type;
				if(IsIntegerValueType(valueType)) {
					viewModel.SetResult(GetIntegerEditValue(valueFrom, valueType), GetIntegerEditValue(valueTo, valueType));
					return;
				}
				if(IsFloatOrDoubleValueType(valueType)) {
					viewModel.SetResult(GetFloatOrDoubleEditValue(valueFrom, valueType), GetFloatOrDoubleEditValue(valueTo, valueType));
					return;
				}
				viewModel.SetResult(valueFrom.EditValue, valueTo.EditValue);
			};
			if(valueFrom is LookUpEdit && valueTo is LookUpEdit) {
				changeValueFrom = (s, e) => {
					var valueType = CustomUIFilters.Metric.Type;
					if(IsIntegerValueType(valueType)) {
						object fromValue = valueFrom.EditValue;
						if(!TryGetIntegerEditValue((LookUpEdit)valueFrom, valueType, out fromValue)) return;
						object toValue = valueTo.EditValue;
						if(!TryGetIntegerEditValue((LookUpEdit)valueTo, valueType, out toValue)) return;
						viewModel.SetResult(fromValue, toValue);
						return;
					}
					if(IsFloatOrDoubleValueType(valueType)) {
						object fromValue = valueFrom.EditValue;
						if(!TryGetFloatOrDoubleEditValue((LookUpEdit)valueFrom, valueType, out fromValue)) return;
						object toValue = valueTo.EditValue;
						if(!TryGetFloatOrDoubleEditValue((LookUpEdit)valueTo, valueType, out toValue)) return;
						viewModel.SetResult(fromValue, toValue);
						return;
					}
					TrySetEditorValuesAsResult(viewModel, (LookUpEdit)valueFrom, (LookUpEdit)valueTo, valueType);
				};
			}
			valueFrom.EditValueChanged += changeValueFrom;
			valueTo.EditValueChanged += changeValueFrom;
		}
		/// <summary>
		/// Lookups backed by a data-items lookup get their display value initialized before the
		/// value is set, so the matching text can be shown. Slot 0 is the lower end and slot 1 the
		/// upper end.
		/// </summary>
		void SyncRangeValue(ICustomUIFilterValue value, BaseEdit valueFrom, BaseEdit valueTo) {
			var values = value != null ? value.Value as object[] : null;
			if(values != null) {
				var valueFromAsLookUp = valueFrom as LookUpEdit;
				if(valueFromAsLookUp != null && valueFromAsLookUp.Properties.DataItemsLookup != null)
					valueFromAsLookUp.Properties.InitializeDisplayValue(values[0]);
				valueFrom.SyncEditValue(values[0]);
				var valueToAsLookUp = valueTo as LookUpEdit;
				if(valueToAsLookUp != null && valueToAsLookUp.Properties.DataItemsLookup != null)
					valueToAsLookUp.Properties.InitializeDisplayValue(values[1]);
				valueTo.SyncEditValue(values[1]);
			}
		}
		/// <summary>
		/// The count editor gets an Int32 edit mask. Changing the qualifier clamps the count to the
		/// new maximum before the result is sent. Example: switching to PercentOfTotal with a count
		/// of 250 gives a maximum of 100, so the count becomes 100.
		/// </summary>
		void SetupSequence(ICustomUIFilterDialogViewModel viewModel, SpinEdit sequenceValue, ImageComboBoxEdit sequenceType) {
			var sequenceValueLabel = GetTemplatedChild<LabelControl>("Part_SequenceValueLabel");
			if(sequenceValueLabel != null) sequenceValueLabel.Text = FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.SequenceValueLabel);
			var sequenceTypeLabel = GetTemplatedChild<LabelControl>("Part_SequenceTypeLabel");
			if(sequenceTypeLabel != null) sequenceTypeLabel.Text = FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.SequenceTypeLabel);
			DefaultEditorsRepository.InitializeDefaultEditMaskForNumericType(sequenceValue.Properties, typeof(int));
			if(viewModel != null) {
				SyncSequence(viewModel.Parameter, sequenceValue, sequenceType);
				EventHandler changeEditor = (s, e) => viewModel.SetResult(GetSequenceResult(sequenceValue, sequenceType));
				EventHandler changeType = (s, e) => {
					var maxValue = GetMaxValue(sequenceType.EditValue);
					sequenceValue.SyncEditValue(Math.Min(sequenceValue.Value, maxValue), maxValue);
					viewModel.SetResult(GetSequenceResult(sequenceValue, sequenceType));
				};
				sequenceValue.EditValueChanged += changeEditor;
				sequenceType.EditValueChanged += changeType;
			}
		}
		/// <summary>
		/// The result pair is [count, qualifier], the same layout SyncSequence reads.
		/// </summary>
		static object[] GetSequenceResult(SpinEdit sequenceValue, ImageComboBoxEdit sequenceType) => new object[] { sequenceValue.EditValue, sequenceType.EditValue };
		/// <summary>
		/// Applies only two-slot values. The count is synced with the maximum that its qualifier
		/// allows.
		/// </summary>
		void SyncSequence(ICustomUIFilterValue value, SpinEdit sequenceValue, ImageComboBoxEdit sequenceType) {
			var values = value != null ? value.Value as object[] : null;
			if(values != null && values.Length == 2) {
				sequenceValue.SyncEditValue(values[0], GetMaxValue(values[1]));
				sequenceType.SyncEditValue(values[1]);
			}
		}
		/// <summary>
		/// PercentOfTotal is capped at 100. Any other qualifier is capped at the number of unique
		/// metric values, which is 0 when the metric has none.
		/// </summary>
		decimal GetMaxValue(object value) => (SequenceQualifier)value == SequenceQualifier.PercentOfTotal ? 100 : GetMaxCount(CustomUIFilters.Metric.Attributes as IUniqueValuesMetricAttributes);
		static decimal GetMaxCount(IUniqueValuesMetricAttributes uniqueValues) {
			var values = uniqueValues != null && uniqueValues.HasUniqueValues ? uniqueValues.UniqueValues as Array : null;
			return values != null ? values.Length : Decimal.Zero;
		}
		/// <summary>
		/// Because the constant is true, allowTimeFilters ends up true when any child period is
		/// disallowed by the options. In that case a DatePeriodsList shows only the allowed periods
		/// in a single column, and other controls keep the full child list. Example: children
		/// Today, Yesterday and ThisHour with ThisHour disallowed gives a list of Today and
		/// Yesterday. Checking items sends the checked filter types together with the children.
		/// </summary>
		void SetupDatePeriods(ICustomUIFilterDialogViewModel viewModel, CheckedListBoxControl datePeriods) {
			const bool datePeriodContainsForceSingleColumnLayout = true;
			datePeriods.BeginUpdate();
			var dataPeriodsValue = viewModel?.Parameter;
			if(viewModel != null && dataPeriodsValue != null) {
				var filters = ServiceProviderExtensions.GetService<ICustomUIFilters>(viewModel);
				var provider = filters.UserOptions as ICustomUIFiltersOptionsEx ?? filters.Options as ICustomUIFiltersOptionsEx;
				var dataSource = (object)dataPeriodsValue.Children;
				if(provider != null) {
					bool allowTimeFilters = false;
					var datePeriodsAvailableForSelect = new List<ICustomUIFilterValue>();
					foreach(var child in dataPeriodsValue.Children) {
						if(!provider.AllowFilter(child.FilterType))
							allowTimeFilters |= datePeriodContainsForceSingleColumnLayout;
						else
							datePeriodsAvailableForSelect.Add(child);
					}
					var datePeriodsListEditor = datePeriods as DatePeriodsList;
					if(allowTimeFilters && datePeriodsListEditor is not null) {
						dataSource = datePeriodsAvailableForSelect;
						datePeriodsListEditor.ForceSingleColumnLayout = true;
					}
				}
				datePeriods.DataSource = dataSource;
			}
			datePeriods.ValueMember = "FilterType";
			datePeriods.DisplayMember = "FilterName";
			datePeriods.EndUpdate();
			if(dataPeriodsValue != null) {
				SyncDatePeriods(dataPeriodsValue, datePeriods);
				datePeriods.ItemCheck += (s, e) => {
					var result = datePeriods.CheckedItems.ToArray(typeof(CustomUIFilterType));
					viewModel.SetResult(result, dataPeriodsValue.Children);
				};
			}
		}
		/// <summary>
		/// A null value unchecks everything. Otherwise each item in the data source, in its listed
		/// order, is checked exactly when its filter type appears in the value's array. A data
		/// source that is not a list of filter values leaves the checks untouched.
		/// </summary>
		void SyncDatePeriods(ICustomUIFilterValue value, CheckedListBoxControl datePeriods) {
			if(value == null || value.Value == null) {
				datePeriods.BeginUpdate();
				datePeriods.CheckedIndices.Clear();
				datePeriods.EndUpdate();
				return;
			}
			if(value.Children == null) return;
			var children = datePeriods.DataSource as IEnumerable<ICustomUIFilterValue>;
			if(children == null) return;
			datePeriods.BeginUpdate();
			var childrenTypes = children.Select(x => x.FilterType).ToArray();
			var valueTypes = (CustomUIFilterType[])value.Value;
			for(int i = 0; i < childrenTypes.Length; i++) {
				var index = Array.IndexOf(valueTypes, childrenTypes[i]);
				var indexState = index != -1 ? System.Windows.Forms.CheckState.Checked : System.Windows.Forms.CheckState.Unchecked;
				datePeriods.CheckedIndices.SetItemCheckState(i, indexState);
			}
			datePeriods.EndUpdate();
		}
		static string TextNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeAValue);
		/// <summary>
		/// An InvisibleDateEdit named "Part_Value" is left to the date path. Any other button edit
		/// shows the parameter's value and sends each change as the result.
		/// </summary>
		void SetupTextEditor(ICustomUIFilterDialogViewModel viewModel, ButtonEdit value) {
			if(value is InvisibleDateEdit) return;
			value.Properties.NullValuePrompt = TextNullValuePrompt;
			value.EditValue = viewModel != null && viewModel.Parameter != null ? viewModel.Parameter.Value : null;
			if(viewModel != null) value.EditValueChanged += (s, e) => viewModel.SetResult(value.EditValue);
		}
		/// <summary>
		/// Unary operators keep their prompt. Textual operators ask for a value, and the others ask
		/// for a list value.
		/// </summary>
		static void EnsureTextualNullValuePrompt(CustomUIFilterType filterType, LookUpEdit lookup) {
			if(!IsUnaryFilter(filterType)) lookup.Properties.NullValuePrompt = IsTextualFilter(filterType) ? TextNullValuePrompt : LookupNullValuePrompt;
		}
		/// <summary>
		/// Items are the IUserDefinedFilterItem values of the parameter's children. An empty
		/// ValueMember makes the items themselves the values, and long names are trimmed with a
		/// tooltip. Checking items sends the checked items together with the children.
		/// </summary>
		void SetupUserDefinedFilters(ICustomUIFilterDialogViewModel viewModel, CheckedListBoxControl userDefinedFilters) {
			userDefinedFilters.BeginUpdate();
			userDefinedFilters.DataSource = viewModel.Parameter != null ? new List<IUserDefinedFilterItem>(GetFilterItems(viewModel.Parameter)) : null;
			userDefinedFilters.ValueMember = string.Empty;
			userDefinedFilters.DisplayMember = "Name";
			userDefinedFilters.Appearance.TextOptions.Trimming = Trimming.EllipsisCharacter;
			userDefinedFilters.Appearance.Options.UseTextOptions = true;
			userDefinedFilters.ShowToolTipForTrimmedText = Utils.DefaultBoolean.True;
			userDefinedFilters.Tag = viewModel;
			userDefinedFilters.EndUpdate();
			if(viewModel != null) {
				SyncUserDefinedFilters(viewModel.Parameter, userDefinedFilters);
				userDefinedFilters.ItemCheck += (s, e) => {
					var values = GetFilterItems(userDefinedFilters);
					viewModel.SetResult(values, viewModel.Parameter.Children);
				};
			}
		}
		/// <summary>
		/// Matches by position, assuming the list's items follow the same child order as the value.
		/// Each item is checked when it appears in the value's array. A null value unchecks
		/// everything, and a value without children leaves the checks unchanged.
		/// </summary>
		void SyncUserDefinedFilters(ICustomUIFilterValue value, CheckedListBoxControl userDefinedFilters) {
			if(value == null || value.Value == null) {
				userDefinedFilters.BeginUpdate();
				userDefinedFilters.CheckedIndices.Clear();
				userDefinedFilters.EndUpdate();
				return;
			}
			if(value.Children == null) return;
			userDefinedFilters.BeginUpdate();
			var valueChildren = GetFilterItems(value);
			var valueItems = (IUserDefinedFilterItem[])value.Value;
			for(int i = 0; i < valueChildren.Length; i++) {
				var index = Array.IndexOf(valueItems, valueChildren[i]);
				var indexState = index != -1 ? System.Windows.Forms.CheckState.Checked : System.Windows.Forms.CheckState.Unchecked;
				userDefinedFilters.CheckedIndices.SetItemCheckState(i, indexState);
			}
			userDefinedFilters.EndUpdate();
		}
		/// <summary>
		/// Default custom-filter layout: two empty operators and values joined by And. It is read
		/// by SyncCustomValue and never modified.
		/// </summary>
		static readonly object[] EmptyValues = new object[] { null, null, GroupOperatorType.And, null, null };
		static readonly IUserDefinedFilterItem[] EmptyResult = new IUserDefinedFilterItem[0];
		/// <summary>
		/// Returns a shared empty array when there are no children. A child whose value is not a
		/// user-defined item contributes a null entry.
		/// </summary>
		static IUserDefinedFilterItem[] GetFilterItems(ICustomUIFilterValue value) {
			if(value == null || !value.HasChildren) return EmptyResult;
			return value.Children.Select(x => x.Value as IUserDefinedFilterItem).ToArray();
		}
		static IUserDefinedFilterItem[] GetFilterItems(CheckedListBoxControl userDefinedFilters) {
			return (IUserDefinedFilterItem[])userDefinedFilters.CheckedItems.ToArray(typeof(IUserDefinedFilterItem));
		}
		static string LookupNullValuePrompt => FilterUIElementLocalizer.GetString(FilterUIElementLocalizerStringId.MustBeAListValue);
		/// <summary>
		/// Sets the data source and prompt for any lookup. For non-Custom filters it also shows the
		/// parameter's value and sends edits as the result, using integer or floating-point
		/// conversion when the metric needs it. Failed conversions send nothing.
		/// </summary>
		void SetupLookupEditor(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup) {
			SetupLookupEditorDataSource(viewModel, lookup);
			lookup.Properties.NullValuePrompt = LookupNullValuePrompt;
			if(viewModel != null && viewModel.FilterType != CustomUIFilterType.Custom) {
				lookup.EditValue = viewModel.Parameter != null ? viewModel.Parameter.Value : null;
				lookup.EditValueChanged += (s, e) => {
					var valueType = CustomUIFilters.Metric.Type;
					if(IsIntegerValueType(valueType)) {
						object editValue;
						if(TryGetIntegerEditValue(lookup, valueType, out editValue)) viewModel.SetResult(editValue);
						return;
					}
					if(IsFloatOrDoubleValueType(valueType)) {
						object editValue;
						if(TryGetFloatOrDoubleEditValue(lookup, valueType, out editValue)) viewModel.SetResult(editValue);
						return;
					}
					TrySetEditValueAsResult(viewModel, lookup, valueType);
				};
			}
		}
		/// <summary>
		/// Text filters, outside Custom mode, get auto-complete search. Value and DateTime filters
		/// get masks and formats from the metric's annotation attributes. The view model is kept in
		/// the Tag, and the editor's name is recorded so a "#MemberBindings" change can query the
		/// data source again.
		/// </summary>
		void SetupLookupEditorDataSource(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup) {
			var metric = CustomUIFilters.Metric;
			lookup.Properties.BeginUpdate();
			string displayMember, valueMember;
			lookup.Properties.DataSource = QueryDataSource(viewModel, lookup, CustomUIFilters.Metric, out displayMember, out valueMember);
			lookup.Properties.DisplayMember = displayMember;
			lookup.Properties.ValueMember = valueMember;
			var filtersType = CustomUIFilters.GetID();
			if(filtersType == CustomUIFiltersType.Text && viewModel != null && viewModel.FilterType != CustomUIFilterType.Custom)
				lookup.Properties.SearchMode = SearchMode.AutoComplete;
			if(filtersType == CustomUIFiltersType.Value || filtersType == CustomUIFiltersType.DateTime) {
				metric.WithAttributes((AnnotationAttributes annotationAttributes) => SetupRepositoryItemLookupProperties(lookup.Properties, annotationAttributes, viewModel));
			}
			lookup.Properties.Tag = viewModel;
			lookup.Properties.EndUpdate();
			updateMemberBindingsActions.Add(lookup.Name);
		}
		/// <summary>
		/// Refreshes only the data source and its members. Masks, search mode and Tag set during
		/// setup are left as they are.
		/// </summary>
		void UpdateLookupEditorDataSource(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup) {
			lookup.Properties.BeginUpdate();
			string displayMember, valueMember;
			lookup.Properties.DataSource = QueryDataSource(viewModel, lookup, CustomUIFilters.Metric, out displayMember, out valueMember);
			lookup.Properties.DisplayMember = displayMember;
			lookup.Properties.ValueMember = valueMember;
			lookup.Properties.EndUpdate();
		}
		/// <summary>
		/// Priority order: unique values come first, turned into Key/Value display pairs when a
		/// display lookup exists (Between allows a null entry). Explicit lookup attributes come
		/// next. Then a boolean metric offers true, false and null, and an enum metric offers all
		/// of its values. If both of those apply, the enum wins because it is assigned last.
		/// Members stay empty unless set.
		/// </summary>
		static object QueryDataSource(ICustomUIFilterDialogViewModel viewModel, LookUpEdit lookup, IEndUserFilteringMetric metric, out string displayMember, out string valueMember) {
			object dataSource = null;
			displayMember = string.Empty;
			valueMember = string.Empty;
			var uniqueValues = metric.Attributes as IUniqueValuesMetricAttributes;
			if(uniqueValues != null && uniqueValues.HasUniqueValues) {
				dataSource = uniqueValues.UniqueValues;
				var displayAttributes = metric.Attributes as IDisplayMetricAttributes;
				if(displayAttributes != null) {
					bool supportsNullValue = viewModel != null && viewModel.FilterType == CustomUIFilterType.Between;
					if(displayAttributes.TryGetDisplayLookup(metric, uniqueValues.UniqueValues, supportsNullValue, out dataSource)) {
						displayMember = "Value";
						valueMember = "Key";
					}
					lookup.Properties.DataItemsLookup = displayAttributes.DataItemsLookup;
				}
				return dataSource;
			}
			var lookupAttributes = metric.Attributes as ILookupMetricAttributes;
			if(lookupAttributes != null) {
				dataSource = lookupAttributes.DataSource;
				displayMember = lookupAttributes.DisplayMember;
				valueMember = lookupAttributes.ValueMember;
				return dataSource;
			}
			var booleanAttributes = metric.Attributes as IBooleanChoiceMetricAttributes;
			if(booleanAttributes != null) {
				dataSource = new object[] { true, false, null };
			}
			var enumAttributes = metric.Attributes as IEnumChoiceMetricAttributes;
			if(enumAttributes != null) {
				dataSource = Enum.GetValues(enumAttributes.EnumType);
				lookup.Properties.EnumType = enumAttributes.EnumType;
			}
			return dataSource;
		}
		/// <summary>
		/// The lazy flag queries the display-text service at most once, and only if the lookup
		/// checks need it. When masks are allowed, type-specific masks are applied, then the
		/// annotation's mask and the display text service's mask, and typing is enabled. Display
		/// format, null handling, column type and attributes are applied in every case.
		/// </summary>
		void SetupRepositoryItemLookupProperties(RepositoryItemLookUpEdit lookupProperties, AnnotationAttributes annotationAttributes, ICustomUIFilterDialogViewModel viewModel) {
			var dataType = CustomUIFilters.Metric.Type;
			var lazy = new Lazy<bool>(() => HasCustomDisplayFormat(viewModel));
			if(CanUseMask(annotationAttributes, dataType, CustomUIFilters.Metric, lazy)) {
				Type valueType;
				if(DefaultEditorsRepository.IsNumeric(dataType, out valueType)) DefaultEditorsRepository.InitializeDefaultEditMaskForNumericType(lookupProperties, valueType);
				if(DefaultEditorsRepository.IsDateTime(dataType)) DefaultEditorsRepository.InitializeDefaultEditMaskForDateType(lookupProperties);
				if(DefaultEditorsRepository.IsDateOnly(dataType)) DefaultEditorsRepository.InitializeDefaultEditMaskForDateOnlyType(lookupProperties);
				if(DefaultEditorsRepository.IsTimeOnly(dataType)) DefaultEditorsRepository.InitializeDefaultEditMaskForTimeOnlyType(lookupProperties);
				DefaultEditorsRepository.InitializeDefaultEditMaskByDataType(annotationAttributes, lookupProperties);
				lookupProperties.InitializeEditMaskFromDisplayTextService(viewModel);
				lookupProperties.TextEditStyle = TextEditStyles.Standard;
			}
			DefaultEditorsRepository.InitializeDisplayFormatFromDataFormatString(lookupProperties, dataType, annotationAttributes);
			DefaultEditorsRepository.InitializeNullValueRelatedProperties(lookupProperties, annotationAttributes);
			lookupProperties.ColumnType = GetLookupColumnType(dataType, CustomUIFilters.Metric, lazy);
			lookupProperties.ColumnAttributes = annotationAttributes;
		}
		/// <summary>
		/// Non-Custom values show their value unless it is a known value, which clears the lookup.
		/// A null value also clears it, and a Custom value leaves it unchanged.
		/// </summary>
		void SyncLookupValue(ICustomUIFilterValue value, LookUpEdit lookup) {
			if(value != null && value.FilterType != CustomUIFilterType.Custom) {
				if(value != null && !value.IsKnownValue()) lookup.SyncEditValue(value.Value);
				else lookup.SyncEditValue(null);
			}
			else if(value == null) lookup.SyncEditValue(null);
		}
		/// <summary>
		/// Numeric metrics with an explicit lookup get a null column type. A lookup counts as
		/// explicit when it is non-implicit, or when a custom display format is in use. Every other
		/// type is used as is.
		/// </summary>
		static Type GetLookupColumnType(Type valueType, IEndUserFilteringMetric metric, Lazy<bool> hasCustomDisplayFormat) {
			if(!DefaultEditorsRepository.IsNumeric(valueType)) return valueType;
			if(metric.IsExplicitLookup((FilterLookupAttribute a) => !a.IsImplicit || hasCustomDisplayFormat.Value)) return null;
			return valueType;
		}
		/// <summary>
		/// Masks are ruled out by the annotation attributes, by TimeSpan data, or by an explicit
		/// lookup, which is judged by the same rule as GetLookupColumnType.
		/// </summary>
		static bool CanUseMask(AnnotationAttributes annotationAttributes, Type valueType, IEndUserFilteringMetric metric, Lazy<bool> hasCustomDisplayFormat) {
			if(!DefaultEditorsRepository.CanUseMaskForType(annotationAttributes)) return false;
			return !DefaultEditorsRepository.IsTimeSpan(valueType) && !metric.IsExplicitLookup((FilterLookupAttribute a) => !a.IsImplicit || hasCustomDisplayFormat.Value);
		}
		/// <summary>
		/// True only when the view model provides an IDisplayTextService whose display format is
		/// UseDisplayFormat. A null provider gives false.
		/// </summary>
		static bool HasCustomDisplayFormat(IServiceProvider serviceProvider) {
			var displayTextService = serviceProvider != null ? serviceProvider.GetService(typeof(IDisplayTextService)) as IDisplayTextService : null;
			return displayTextService != null && displayTextService.DisplayFormat == DisplayFormat.UseDisplayFormat;
		}
	}
}
