/*
 * Backs a mask-settings editing dialog: the view model clones the target MaskSettings into an
 * editable copy, lets child view models for the mask type, standard specifiers and advanced
 * settings work on that copy, and writes back to the target only in AcceptChanges. The constructor
 * snapshots the target's state first, so CanAcceptChanges compares the copy with that snapshot
 * plus two initial flags, and CancelChanges restores the target from it. Edits to the copy
 * re-raise the can-execute state of AcceptChanges. A new selected mask type refreshes the cached
 * property descriptors, then visibility, then the child editors. Disposal unhooks the handlers,
 * releases the copy and persists the advanced-settings toggle.
 */
using System;
using System.ComponentModel.Design;
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.LookAndFeel;
using DevExpress.Utils.MVVM.Internal;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Mask.Design {
	public class MaskSettingsViewModelOptions {
		public MaskSettingsViewModelOptions()
			: this(null) {
		}
		/// <summary>
		/// InitialValue is what previews are rendered from; both Show flags start as true.
		/// </summary>
		public MaskSettingsViewModelOptions(object initialValue) {
			InitialValue = initialValue;
			ShowUseMaskAsDisplayFormat = true;
			ShowBeepOnErrors = true;
		}
		public object InitialValue { get; private set; }
		public bool ShowUseMaskAsDisplayFormat { get; set; }
		public bool ShowBeepOnErrors { get; set; }
		public IServiceProvider ServiceProvider { get; set; }

		/// <summary>
		/// Shared instance the view model constructor falls back to when it is given null options.
		/// </summary>
		internal static readonly MaskSettingsViewModelOptions Default = new MaskSettingsViewModelOptions();
	}
	public class MaskSettingsViewModel : IServiceProvider, IDisposable {
		public static MaskSettingsViewModel
Create(MaskSettings maskSettings, MaskSettingsViewModelOptions options) {
			// The constructor is protected, so instances come through this factory lambda.
			return POCOSource.Create<MaskSettingsViewModel>(() => new MaskSettingsViewModel(maskSettings, options));
		}
		private readonly MaskSettings targetMaskSettings;
		private readonly ServiceContainer services = new ServiceContainer();
		private readonly DevExpress.Utils.Design.PropertyStore Store = new DevExpress.Utils.Design.PropertyStore(RegistryKey);
		/// <summary>
		/// Snapshot of the target taken before any editing; both CanAcceptChanges and CancelChanges
		/// rely on it.
		/// </summary>
		private readonly DevExpress.Data.Mask.Internal.MaskSettings<MaskType>.MaskSettingsState defaultState;
		private readonly bool initialUseMaskAsDisplayFormat;
		private readonly bool initialBeepOnErrors;
		/// <summary>
		/// Filled by CloneForEditing through its ref argument and disposed with the view model.
		/// </summary>
		private RepositoryItemTextEdit repository;

		private const string RegistryKey = "Software\\Contoso Components\\MaskSettingsForm";
		protected MaskSettingsViewModel(MaskSettings targetMaskSettings, MaskSettingsViewModelOptions options) {
			Options = options ?? MaskSettingsViewModelOptions.Default;
			// Registration runs before the target is cloned and before any mask manager type is
			// looked up.
			MaskManagerTypeEditor.EnsureMaskManagerRegistration(Options);

			this.targetMaskSettings = targetMaskSettings;

			// Save must run before CreateMaskSettings, which restores this snapshot into the
			// clone.
			this.defaultState = targetMaskSettings.Save();
			this.MaskSettings = CreateMaskSettings(targetMaskSettings);
			this.Title = "Mask Settings";

			// Restores the persisted toggle under the visibility lock, so no visibility
			// notifications fire while construction is unfinished.
			RestoreSettings();
			// Descriptors are cached here because UpdateEditorsVisibility reads
			// MaskExpressionDescriptor below.
			UpdateMaskDescriptors();
			this.UseMaskAsDisplayFormatDescriptor = this.MaskSettings.GetUseMaskAsDisplayFormatDescriptor();
			this.BeepOnErrorsDescriptor = this.MaskSettings.GetBeepOnErrorsDescriptor();

			this.StandardMaskSpecifiersEditorViewModel = CreateStandardMaskSpecifiersEditorViewModel();
			this.AdvancedSettingsEditorViewModel = CreateAdvancedSettingsEditorViewModel();

			// Both editor view models already exist, so OnSelectedTypeInfoChanged can reach them
			// once a type is selected.
			this.TypeViewModel = CreateTypeViewModel();
			UpdateEditorsVisibility(TypeViewModel.SelectedTypeInfo);

			((System.ComponentModel.INotifyPropertyChanged)this.MaskSettings).PropertyChanged += OnMaskSettingsChanged;
			this.UseMaskAsDisplayFormatDescriptor.AddValueChanged(MaskSettings, OnUseMaskAsDisplayFormatChanged);
			this.BeepOnErrorsDescriptor.AddValueChanged(MaskSettings, OnBeepOnErrorsChanged);

			// Baseline flag values from the copy; CanAcceptChanges reports a change when either
			// differs from them.
			initialUseMaskAsDisplayFormat = (bool)UseMaskAsDisplayFormatDescriptor.GetValue(MaskSettings);
			initialBeepOnErrors = (bool)BeepOnErrorsDescriptor.GetValue(MaskSettings);
		}

		#region disposing
		void IDisposable.Dispose() {
			UseMaskAsDisplayFormatDescriptor.RemoveValueChanged(MaskSettings, OnUseMaskAsDisplayFormatChanged);
			BeepOnErrorsDescriptor.RemoveValueChanged(MaskSettings, OnBeepOnErrorsChanged);
			((System.ComponentModel.INotifyPropertyChanged)this.MaskSettings).PropertyChanged -= OnMaskSettingsChanged;

			// Handlers are detached first so releasing the copy raises no further can-execute
			// updates.
			this.MaskSettings.Release();
			repository.Dispose();
			this.services.Dispose();
			// Persists ShowAdvancedSettings as the last step of disposal.
			SaveSettings();
		}
		#endregion

		protected virtual MaskManagerTypeViewModel CreateTypeViewModel() {
			return MaskManagerTypeViewModel.Create(this);
		}
		protected virtual StandardMaskSpecifiersEditorViewModel
 CreateStandardMaskSpecifiersEditorViewModel() {
			return DevExpress.XtraEditors.Mask.Design.StandardMaskSpecifiersEditorViewModel.Create(this);
		}
		protected virtual AdvancedSettingsEditorViewModel CreateAdvancedSettingsEditorViewModel() {
			return DevExpress.XtraEditors.Mask.Design.AdvancedSettingsEditorViewModel.Create(this);
		}
		#region settings serialization
		void RestoreSettings() {
			// A counter, not a flag, so nested lock sections only unlock at the outermost exit.
			lockVisibilityChanging++;
			this.Store.Restore();
			// Falls back to false when the store holds no saved value.
			this.ShowAdvancedSettings = Store.RestoreBoolProperty("ShowAdvancedSettings", false);
			lockVisibilityChanging--;
		}
		void SaveSettings() {
			Store.AddProperty("ShowAdvancedSettings", ShowAdvancedSettings);
			this.Store.Store();
		}
		#endregion
		MaskSettings CreateMaskSettings(MaskSettings targetMaskSettings) {
			// The clone may assign a repository item to the field, which Dispose later frees.
			MaskSettings result = targetMaskSettings.CloneForEditing(ref repository);
			// Restoring the snapshot makes the copy start equal to defaultState, so
			// CanAcceptChanges begins false unless a flag changes.
			result.Restore(defaultState);
			return result;
		}

		void OnUseMaskAsDisplayFormatChanged(object sender, EventArgs e) {
			// All three change handlers only re-evaluate whether AcceptChanges can run.
			DevExpress.Utils.Design.NotifyHelper.RaiseCanExecuteChanged(this, () => AcceptChanges());
		}
		void OnBeepOnErrorsChanged(object sender, EventArgs e) {
			DevExpress.Utils.Design.NotifyHelper.RaiseCanExecuteChanged(this, () => AcceptChanges());
		}
		void OnMaskSettingsChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e) {
			DevExpress.Utils.Design.NotifyHelper.RaiseCanExecuteChanged(this, () => AcceptChanges());
		}

		public string Title { get; private set; }
		public MaskSettings MaskSettings { get; private set; }
		public MaskSettingsViewModelOptions Options { get; private set; }
		public MaskManagerTypeViewModel TypeViewModel { get; private set; }
		/// <summary>
		/// Both members pass straight through to the target, not to the editable copy.
		/// </summary>
		public System.Collections.Generic.HashSet<Type> DefaultMaskManagerTypes { get { return targetMaskSettings.DefaultMaskManagerTypes; } }
		public Predicate<Type> AllowMaskManagerTypePredicate { get { return targetMaskSettings.AllowMaskManagerTypePredicate; } }

		public StandardMaskSpecifiersEditorViewModel
 StandardMaskSpecifiersEditorViewModel { get; private set; }
		public AdvancedSettingsEditorViewModel AdvancedSettingsEditorViewModel { get; private set; }

		public System.ComponentModel.PropertyDescriptor MaskManagerTypeDescriptor { get; private set; }

		/// <summary>
		/// Constant true; it still gets a change notification in RaiseVisibilityChanged.
		/// </summary>
		public bool EditorsVisibility { get { return true; } }

		public bool StandardMaskSpecifiersVisibility {
			get {
				DevExpress.Data.Mask.MaskManager.TypeInfo typeInfo = TypeViewModel.SelectedTypeInfo;
				// Shown only when a type is selected and the copy exposes a "mask" property.
				return typeInfo != null && MaskExpressionDescriptor != null;
			}
		}
		public bool AdvancedSettingsVisibility {
			get {
				DevExpress.Data.Mask.MaskManager.TypeInfo typeInfo = TypeViewModel.SelectedTypeInfo;
				// With a type selected but no mask property, advanced settings are the only editor
				// and show regardless of the toggle; with no type selected, both panels hide.
				if(typeInfo != null && MaskExpressionDescriptor == null) return true;
				return typeInfo != null && ShowAdvancedSettings;
			}
		}

		public virtual bool CanEditMaskSettings { get; protected set; }
		public virtual bool ShowAdvancedSettings { get; set; }
		public System.ComponentModel.PropertyDescriptor MaskExpressionDescriptor { get; private set; }
		public System.ComponentModel.PropertyDescriptor UseMaskAsDisplayFormatDescriptor { get; private set; }
		public System.ComponentModel.PropertyDescriptor BeepOnErrorsDescriptor { get; private set; }
		public System.ComponentModel.PropertyDescriptorCollection MaskSettingsDescriptors { get; private set; }

		public System.Type GetMaskManagerType() {
			var typeInfo = TypeViewModel.SelectedTypeInfo;
			// Falls back to the base MaskManager type when nothing is selected.
			return typeInfo?.Type ?? typeof(MaskManager);
		}
		/// <summary>
		/// Filter so GetMaskSettingsDescriptors returns only properties in the "Settings" category.
		/// </summary>
		internal static readonly Attribute[] settingsCategory = new Attribute[] { new System.ComponentModel.CategoryAttribute("Settings") };
		System.ComponentModel.PropertyDescriptor GetMaskManagerTypeDescriptor() {
			return ((System.ComponentModel.ICustomTypeDescriptor)MaskSettings).GetProperties()["MaskManagerType"];
		}
		System.ComponentModel.PropertyDescriptor GetMaskExpressionDescriptor() {
			// The lookup returns null when the copy has no such property, which turns off the
			// standard specifiers editor and mask editing.
			return ((System.ComponentModel.ICustomTypeDescriptor)MaskSettings).GetProperties()["mask"];
		}
		System.ComponentModel.PropertyDescriptorCollection GetMaskSettingsDescriptors() {
			return ((System.ComponentModel.ICustomTypeDescriptor)MaskSettings).GetProperties(settingsCategory);
		}

		/// <summary>
		/// Descriptors are refreshed first because the visibility update and both child editors
		/// depend on the new property set.
		/// </summary>
		internal void OnSelectedTypeInfoChanged(DevExpress.Data.Mask.MaskManager.TypeInfo typeInfo) {
			UpdateMaskDescriptors();
			UpdateEditorsVisibility(typeInfo);

			var maskManagerType = typeInfo?.Type ?? typeof(MaskManager);
			StandardMaskSpecifiersEditorViewModel.OnMaskManagerTypeChanged(maskManagerType);
			AdvancedSettingsEditorViewModel.OnMaskManagerTypeChanged();

			DevExpress.Utils.Design.NotifyHelper.RaiseCanExecuteChanged(this, () => AcceptChanges());
		}
		void UpdateMaskDescriptors() {
			MaskManagerTypeDescriptor = GetMaskManagerTypeDescriptor();
			MaskExpressionDescriptor = GetMaskExpressionDescriptor();
			MaskSettingsDescriptors = GetMaskSettingsDescriptors();
		}
		void UpdateEditorsVisibility(DevExpress.Data.Mask.MaskManager.TypeInfo typeInfo) {
			// Same condition as StandardMaskSpecifiersVisibility, stored so it can be bound.
			this.CanEditMaskSettings = typeInfo != null && MaskExpressionDescriptor != null;
			RaiseVisibilityChanged();
		}
		int lockVisibilityChanging;
		protected void OnShowAdvancedSettingsChanged() {
			// Ignored while RestoreSettings holds the lock during construction.
			if(lockVisibilityChanging != 0) return;
			RaiseVisibilityChanged();
		}
		void RaiseVisibilityChanged() {
			DevExpress.Utils.Design.NotifyHelper.RaisePropertyChanged(this, "StandardMaskSpecifiersVisibility");
			DevExpress.Utils.Design.NotifyHelper.RaisePropertyChanged(this, "AdvancedSettingsVisibility");
			DevExpress.Utils.Design.NotifyHelper.RaisePropertyChanged(this, "EditorsVisibility");
		}

		public void CancelChanges() {
			// Restores the target, not the copy, to its state from construction.
			targetMaskSettings.Restore(defaultState);
		}
		public bool CanAcceptChanges() {
			bool useMaskAsDisplayFormat = (bool)UseMaskAsDisplayFormatDescriptor.GetValue(this.MaskSettings);
			bool beepOnErrors = (bool)BeepOnErrorsDescriptor.GetValue(this.MaskSettings);
			// Any difference in the mask state or in either flag enables accepting.
			return !defaultState.Equals((DevExpress.Data.Mask.Internal.MaskSettings<MaskType>)this.MaskSettings)
				|| useMaskAsDisplayFormat != initialUseMaskAsDisplayFormat
				|| beepOnErrors != initialBeepOnErrors;
		}
		public void AcceptChanges() {
			bool useMaskAsDisplayFormat = (bool)UseMaskAsDisplayFormatDescriptor.GetValue(this.MaskSettings);
			bool beepOnErrors = (bool)BeepOnErrorsDescriptor.GetValue(this.MaskSettings);
			// Flags are read through descriptors and passed separately from the copy itself.
			targetMaskSettings.Assign(this.MaskSettings, useMaskAsDisplayFormat, beepOnErrors);
		}
		#region IServiceProvider implemenation
		object IServiceProvider.GetService(Type serviceType) {
			// Asking for the container or a provider returns the service container itself, so
			// callers can register services in it.
			if(serviceType == typeof(System.ComponentModel.Design.IServiceContainer) || serviceType == typeof(IServiceProvider)) return services;
			return services.GetService(serviceType);
		}
		public TService GetService<TService>() where TService : class {
			// Returns null when the service is missing or not of TService.
			return (this as IServiceProvider).GetService(typeof(TService)) as TService;
		}
		#endregion
		internal string CreatePreview(DevExpress.Data.Mask.MaskManager.ManagerInfo.StandardMaskSpecifier specifier) {
			return CreatePreview(GetMaskManagerType(), specifier.Preview);
		}
		internal string CreatePreview(Type maskManagerType, string defaultPreview = null) {
			// Null default becomes the empty string, which is also the fallback on failure.
			defaultPreview = defaultPreview ?? string.Empty;
			try {
				// The manager is built from the copy's current mask, so previews follow unsaved
				// edits.
				var maskManager = MaskSettings.CreateMaskManager();
				var editMask = MaskSettings.EditMask;
				maskManager.SetInitialEditValue(GetPreviewValue(maskManagerType, Options.InitialValue, defaultPreview));
				return maskManager.DisplayText;
			}
			catch {
				return defaultPreview;
			}
		}
		static object GetPreviewValue(Type maskManagerType, object editValue, string defaultPreview) {
			// Null and DBNull both map to typeof(void), meaning no usable edit value.
			var editValueType = editValue == null || editValue is DBNull ? typeof(void) : editValue.GetType();
			if(typeof(NumericMaskManager).IsAssignableFrom(maskManagerType)) {
				if(DefaultEditorsRepository.IsNumeric(editValueType))
					return editValue;
				// Example: an int InitialValue of 5 previews as 5 under a numeric mask; a string
				// or null value uses 123.456789M instead.
				return 123.456789M;
			}
			if(typeof(DateTimeMaskManager).IsAssignableFrom(maskManagerType)) {
				if(DefaultEditorsRepository.IsDateTime(editValueType))
					return editValue;
				return MaskSettingsForm.PreviewDateTime;
			}
			if(typeof(DateOnlyMaskManager).IsAssignableFrom(maskManagerType)) {
				if(DefaultEditorsRepository.IsDateOnly(editValueType))
					return editValue;
				return MaskSettingsForm.PreviewDateOnly;
			}
			if(typeof(DateTimeOffsetMaskManager).IsAssignableFrom(maskManagerType)) {
				// Unlike the other typed branches, the edit value is never used here; the sample
				// value always is.
				return MaskSettingsForm.PreviewDateTimeOffset;
			}
			if(typeof(TimeSpanMaskManager).IsAssignableFrom(maskManagerType)) {
				if(DefaultEditorsRepository.IsTimeSpan(editValueType))
					return editValue;
				return MaskSettingsForm.PreviewTimeSpan;
			}
			if(typeof(TimeOnlyMaskManager).IsAssignableFrom(maskManagerType)) {
				if(DefaultEditorsRepository.IsTimeOnly(editValueType))
					return editValue;
				return MaskSettingsForm.PreviewTimeOnly;
			}
			// For other managers a real edit value is shown as is; without one, the specifier's
			// default preview is used.
			if(editValueType != typeof(void)) {
				return editValue;
			}
			return defaultPreview;
		}
	}
}
