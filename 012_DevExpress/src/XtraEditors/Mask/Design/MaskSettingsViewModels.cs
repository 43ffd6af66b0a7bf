/*
 * Holds the view models behind a mask settings editor. StandardMaskSpecifiersEditorViewModel
 * builds the specifier list for the chosen mask manager type: an optional "(Default mask)" or
 * "(Current mask)" entry first, then the manager's own specifiers, then the custom entry last.
 * Selecting a specifier writes its expression back into MaskSettings through a property
 * descriptor, and Edit and New run an edit form service, restoring saved settings when the form
 * returns null. AdvancedSettingsEditorViewBase exposes the mask settings' property descriptors as
 * a read-only collection that raises change notifications, sorted with bool properties after the
 * rest. Two subclasses get the settings either from a MaskSettingsViewModel or from a MaskSettings
 * object held directly.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data.Mask.MaskManager.ManagerInfo;
using DevExpress.Utils;
using DevExpress.Utils.MVVM.Internal;
using DevExpress.XtraEditors.Mask.Design;

namespace DevExpress.XtraEditors.Mask.Design {
	/// <summary>
	/// Instances come from POCOSource.Create, whose generated type supplies change notification for
	/// the virtual properties; OnSelectedSpecifierChanged follows its On&lt;Property&gt;Changed
	/// naming.
	/// </summary>
	public class StandardMaskSpecifiersEditorViewModel {
		public static StandardMaskSpecifiersEditorViewModel Create(MaskSettingsViewModel maskSettingsViewModel) {
			return POCOSource.Create(() => new StandardMaskSpecifiersEditorViewModel(maskSettingsViewModel));
		}
		readonly MaskSettingsViewModel maskSettingsViewModel;
		public StandardMaskSpecifiersEditorViewModel(MaskSettingsViewModel maskSettingsViewModel) {
			this.maskSettingsViewModel = maskSettingsViewModel;
			// Stays an empty array until OnMaskManagerTypeChanged builds a BindingList.
			Specifiers = EmptySpecifiers;
		}
		protected MaskSettings MaskSettings { get { return maskSettingsViewModel.MaskSettings; } }
		/// <summary>
		/// Returns null while Specifiers is still the empty array, so Delete and AddOrReplace work
		/// only after OnMaskManagerTypeChanged has run for a real manager type.
		/// </summary>
		BindingList<StandardMaskSpecifier> SpecifiersList { get { return Specifiers as BindingList<StandardMaskSpecifier>; } }
		protected internal void OnMaskManagerTypeChanged(Type maskManagerType) {
			// The plain MaskManager type means no mask, so the expression, the list and the
			// selection are all cleared.
			if(maskManagerType == typeof(Data.Mask.MaskManager)) {
				MaskExpression = null;
				Specifiers = EmptySpecifiers;
				SelectedSpecifier = null;
				return;
			}
			MaskExpression = MaskExpressionDescriptor?.GetValue(MaskSettings) as string;
			var result = new BindingList<StandardMaskSpecifier>();
			var managerSpecifiers = Data.Mask.MaskManager.GetMaskManagerInfoProperty(maskManagerType, x => x.StandardMaskSpecifiers) ?? EmptySpecifiers;
			// List change events stay off while entries are added and are turned back on before
			// the list is published.
			result.RaiseListChangedEvents = false;
			string defaultEditMask = MaskSettings.DefaultEditMask;
			// The mask is not set explicitly and a default exists. If no manager specifier matches
			// that default, a "(Default mask)" entry is placed first and becomes the expression to
			// select.
			if(!MaskSettings.ShouldSerialize("mask") && !string.IsNullOrEmpty(defaultEditMask)) {
				var defaultSpecifier = managerSpecifiers.FirstOrDefault(x => x.Specifier == defaultEditMask);
				if(defaultSpecifier == null) {
					var defaultMaskSpecifier = CreateDefaultMaskSpecifier(maskManagerType);
					result.Add(defaultMaskSpecifier);
					MaskExpression = defaultMaskSpecifier.Specifier;
				}
			}
			// An explicit mask that differs from the default and matches no manager specifier gets
			// a "(Current mask)" entry. Its string Tag is what IsCurrentMaskSpecifier checks for.
			if(MaskSettings.ShouldSerialize("mask") && !string.IsNullOrEmpty(MaskExpression) && MaskExpression != defaultEditMask) {
				var editMaskSpecifier = managerSpecifiers.FirstOrDefault(x => x.Specifier == MaskExpression);
				if(editMaskSpecifier == null) {
					var specifier = CreateEditMaskSpecifier(maskManagerType);
					result.Add(specifier);
					MaskExpression = specifier.Specifier;
				}
			}
			foreach(var mskSpecifier in managerSpecifiers) {
				result.Add(mskSpecifier);
			}
			// The custom entry stays last; AddOrReplace inserts new entries at Count - 1 so they
			// land in front of it.
			result.Add(MaskSettingsForm.CustomMaskSpecifier);
			result.RaiseListChangedEvents = true;
			Specifiers = result;
			// Selects the entry whose Specifier equals the expression, or null if none does.
			SelectedSpecifier = Specifiers.FirstOrDefault(x => x.Specifier == MaskExpression);
		}
		StandardMaskSpecifier CreateDefaultMaskSpecifier(Type maskManagerType) {
			var preview = maskSettingsViewModel.CreatePreview(maskManagerType, string.Empty);
			return new StandardMaskSpecifier(null, "(Default mask)", MaskSettings.DefaultEditMask, preview);
		}
		StandardMaskSpecifier CreateEditMaskSpecifier(Type maskManagerType) {
			var preview = maskSettingsViewModel.CreatePreview(maskManagerType, string.Empty);
			StandardMaskSpecifier editMaskSpecifier = new StandardMaskSpecifier(null, "(Current mask)", MaskExpression, preview);
			editMaskSpecifier.Tag = MaskExpression;
			return editMaskSpecifier;
		}
		public virtual string MaskExpression { get; set; }
		public virtual IReadOnlyCollection<StandardMaskSpecifier> Specifiers { get; protected set; }
		public virtual StandardMaskSpecifier SelectedSpecifier { get; set; }
		public virtual string Previews { get; protected set; }
		/// <summary>
		/// Runs on every SelectedSpecifier change. A null selection writes an empty string, not
		/// null, into the settings through the descriptor.
		/// </summary>
		protected void OnSelectedSpecifierChanged() {
			MaskExpression = SelectedSpecifier?.Specifier ?? string.Empty;
			Previews = SelectedSpecifier?.Previews;
			MaskExpressionDescriptor?.SetValue(MaskSettings, MaskExpression);
		}
		protected PropertyDescriptor MaskExpressionDescriptor { get { return maskSettingsViewModel.MaskExpressionDescriptor; } }
		public void Edit(StandardMaskSpecifier specifier) {
			if(specifier == null) return;
			EditCore(specifier);
		}
		public void Delete(StandardMaskSpecifier specifier) {
			if(specifier == null) return;
			// Design info is removed only for an entry that was actually in the list; the Tag is
			// read as the same tuple IsUserSpecifier checks.
			if(SpecifiersList.Remove(specifier)) {
				var info = specifier.Tag as Tuple<MaskSettingsForm.DesignInfo, MaskSettingsForm.DesignInfo.MaskManagerInfo.Specifier>;
				MaskSettingsForm.DeleteFromDesignInfo(info.Item1, info.Item2, maskSettingsViewModel.GetMaskManagerType());
			}
		}
		public void New() {
			EditCore(MaskSettingsForm.CustomMaskSpecifier);
		}
		void EditCore(StandardMaskSpecifier specifier) {
			IEditFormService<StandardMaskSpecifier> editFormService = maskSettingsViewModel.GetService<IEditFormService<StandardMaskSpecifier>>();
			// The snapshot is taken before the form opens, so a null edit result puts back any
			// settings changed while it was open.
			var settingsState = MaskSettings.Save();
			var editResult = editFormService.Edit(specifier);
			if(editResult != null) {
				AddOrReplace(specifier, editResult);
				SelectedSpecifier = editResult;
			}
			else
				MaskSettings.Restore(settingsState);
		}
		void AddOrReplace(StandardMaskSpecifier specifier, StandardMaskSpecifier editResult) {
			SpecifiersList.RaiseListChangedEvents = false;
			// User and current-mask entries are replaced where they stand. Any other edited entry
			// is added as a new one: with five entries it goes in at index 4, pushing the custom
			// entry to 5.
			if(IsUserOrCurrentMaskSpecifier(specifier)) {
				var index = SpecifiersList.IndexOf(specifier);
				SpecifiersList[index] = editResult;
			} else {
				SpecifiersList.Insert(Specifiers.Count - 1, editResult);
			}
			SpecifiersList.RaiseListChangedEvents = true;
			// Per-item events were off during the change, so one reset tells bound controls to
			// reload the whole list.
			SpecifiersList.ResetBindings();
		}
		public static bool IsUserOrCurrentMaskSpecifier(StandardMaskSpecifier specifier) {
			return IsUserSpecifier(specifier) || IsCurrentMaskSpecifier(specifier);
		}
		/// <summary>
		/// Tags mark the entry kinds. A tuple with design info is a user specifier, a non-empty
		/// string is the current mask, and a tuple with null design info whose specifier has a
		/// MetacharacterType is a metacharacter.
		/// </summary>
		public static bool IsUserSpecifier(StandardMaskSpecifier specifier) {
			var info = specifier.Tag as Tuple<MaskSettingsForm.DesignInfo, MaskSettingsForm.DesignInfo.MaskManagerInfo.Specifier>;
			return info != null && info.Item1 != null;
		}
		public static bool IsCurrentMaskSpecifier(StandardMaskSpecifier specifier) {
			return !string.IsNullOrEmpty(specifier.Tag as string);
		}
		public static bool IsMetacharacter(StandardMaskSpecifier specifier) {
			var info = specifier.Tag as Tuple<MaskSettingsForm.DesignInfo, MaskSettingsForm.DesignInfo.MaskManagerInfo.Specifier>;
			return info != null && info.Item1 == null && info.Item2 != null && !string.IsNullOrEmpty(info.Item2.MetacharacterType);
		}
		static readonly StandardMaskSpecifier[] EmptySpecifiers = Array.Empty<StandardMaskSpecifier>();
	}
	/// <summary>
	/// Subclasses supply the settings, descriptors and display options; this base filters, orders
	/// and enumerates them and forwards Reset notifications to collection listeners.
	/// </summary>
	public abstract class AdvancedSettingsEditorViewBase : INotifyCollectionChanged, IReadOnlyCollection<PropertyDescriptor>, IComparer<PropertyDescriptor> {
		NotifyCollectionChangedEventHandler AdvancedPropertiesChanged;
		public abstract MaskSettings MaskSettings { get; }
		protected internal abstract Type MaskManagerType { get; }
		protected internal abstract bool CanEditNumericValueType { get; }
		protected abstract PropertyDescriptorCollection MaskSettingsDescriptors { get; }
		protected abstract bool ShowUseMaskAsDisplayFormat { get; }
		protected abstract PropertyDescriptor UseMaskAsDisplayFormatDescriptor { get; }
		protected abstract bool ShowBeepOnErrors { get; }
		protected abstract PropertyDescriptor BeepOnErrorsDescriptor { get; }
		/// <summary>
		/// A Reset action tells bound views to re-enumerate everything, since the whole property
		/// set depends on the manager type.
		/// </summary>
		protected internal void OnMaskManagerTypeChanged() {
			AdvancedPropertiesChanged?.Invoke(this, new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset));
		}
		public IReadOnlyCollection<PropertyDescriptor> AdvancedMaskProperties { get { return this; } }
		IEnumerator<PropertyDescriptor> IEnumerable<PropertyDescriptor>.GetEnumerator() { return GetAdvancedPropertiesCore(); }
		IEnumerator IEnumerable.GetEnumerator() { return GetAdvancedPropertiesCore(); }
		/// <summary>
		/// Count is the raw descriptor count. Enumeration may skip valueType and may add up to two
		/// descriptors, so the number enumerated can differ.
		/// </summary>
		int IReadOnlyCollection<PropertyDescriptor>.Count { get { return MaskSettingsDescriptors.Count; } }
		IEnumerator<PropertyDescriptor> GetAdvancedPropertiesCore() {
			var managerType = MaskManagerType;
			foreach(PropertyDescriptor descriptor in GetAdvancedPropertyDescriptors()) {
				// For numeric masks, valueType is hidden when the settings disallow changing the
				// numeric value type.
				if(managerType == typeof(Data.Mask.NumericMaskManager) && descriptor.Name == "valueType" && !CanEditNumericValueType)
					continue;
				yield return descriptor;
			}
			// The display-format and beep options are listed only when an actual mask is in use,
			// not for the plain MaskManager type.
			if(managerType != typeof(Data.Mask.MaskManager)) {
				if(ShowUseMaskAsDisplayFormat)
					yield return UseMaskAsDisplayFormatDescriptor;
				if(ShowBeepOnErrors)
					yield return BeepOnErrorsDescriptor;
			}
		}
		IEnumerable<PropertyDescriptor> GetAdvancedPropertyDescriptors() {
			// Sorts with this object as the comparer.
			return MaskSettingsDescriptors.OfType<PropertyDescriptor>().OrderBy(x => x, this);
		}
		event NotifyCollectionChangedEventHandler INotifyCollectionChanged.CollectionChanged {
			add { AdvancedPropertiesChanged += value; }
			remove { AdvancedPropertiesChanged -= value; }
		}
		/// <summary>
		/// Nullable types compare as their underlying type. Properties of the same type sort by
		/// display name, bool properties go after all others, and other mixed types sort by display
		/// name. For example, a bool? "Beep" sorts after an int "Zoom".
		/// </summary>
		int IComparer<PropertyDescriptor>.Compare(PropertyDescriptor x, PropertyDescriptor y) {
			var xType = Nullable.GetUnderlyingType(x.PropertyType) ?? x.PropertyType;
			var yType = Nullable.GetUnderlyingType(y.PropertyType) ?? y.PropertyType;
			if(xType == yType) return x.DisplayName.CompareTo(y.DisplayName);
			if(xType == typeof(bool)) return 1;
			if(yType == typeof(bool)) return -1;
			return x.DisplayName.CompareTo(y.DisplayName);
		}
	}
	/// <summary>
	/// Reads every value live through the MaskSettingsViewModel, so it tracks that view model's
	/// current settings and options.
	/// </summary>
	public class AdvancedSettingsEditorViewModel : AdvancedSettingsEditorViewBase {
		public static AdvancedSettingsEditorViewModel Create(MaskSettingsViewModel maskSettingsViewModel) {
			return POCOSource.Create(() => new AdvancedSettingsEditorViewModel(maskSettingsViewModel));
		}
		readonly MaskSettingsViewModel maskSettingsViewModel;
		protected AdvancedSettingsEditorViewModel(MaskSettingsViewModel maskSettingsViewModel) {
			this.maskSettingsViewModel = maskSettingsViewModel;
		}
		public sealed override MaskSettings MaskSettings { get { return maskSettingsViewModel.MaskSettings; } }
		protected internal sealed override Type MaskManagerType { get { return maskSettingsViewModel.GetMaskManagerType(); } }
		protected internal sealed override bool CanEditNumericValueType { get { return maskSettingsViewModel.MaskSettings.CanEditNumericValueType; } }
		protected sealed override PropertyDescriptorCollection MaskSettingsDescriptors { get { return maskSettingsViewModel.MaskSettingsDescriptors; } }
		protected sealed override bool ShowUseMaskAsDisplayFormat { get { return maskSettingsViewModel.Options.ShowUseMaskAsDisplayFormat; } }
		protected sealed override bool ShowBeepOnErrors { get { return maskSettingsViewModel.Options.ShowBeepOnErrors; } }
		protected sealed override PropertyDescriptor UseMaskAsDisplayFormatDescriptor { get { return maskSettingsViewModel.UseMaskAsDisplayFormatDescriptor; } }
		protected sealed override PropertyDescriptor BeepOnErrorsDescriptor { get { return maskSettingsViewModel.BeepOnErrorsDescriptor; } }
	}
	/// <summary>
	/// Holds a MaskSettings object directly and always offers both the display-format and beep
	/// options.
	/// </summary>
	public class AdvancedSettingsEditorViewModelSimple : AdvancedSettingsEditorViewBase {
		public static AdvancedSettingsEditorViewModelSimple Create(MaskSettings maskSettings) {
			return POCOSource.Create(() => new AdvancedSettingsEditorViewModelSimple(maskSettings));
		}
		MaskSettings maskSettings;
		protected AdvancedSettingsEditorViewModelSimple(MaskSettings maskSettings) {
			this.maskSettings = maskSettings;
		}
		public sealed override MaskSettings MaskSettings { get { return maskSettings; } }
		/// <summary>
		/// Swapping the settings raises a Reset, because the descriptors and manager type may
		/// change with them.
		/// </summary>
		public void SetMaskSettings(MaskSettings maskSettings) {
			this.maskSettings = maskSettings;
			OnMaskManagerTypeChanged();
		}
		protected internal sealed override Type MaskManagerType { get { return maskSettings.GetMaskManagerType(); } }
		protected internal sealed override bool CanEditNumericValueType { get { return maskSettings.CanEditNumericValueType; } }
		/// <summary>
		/// Fetches descriptors through ICustomTypeDescriptor, limited by
		/// MaskSettingsViewModel.settingsCategory.
		/// </summary>
		protected sealed override PropertyDescriptorCollection MaskSettingsDescriptors { get { return ((ICustomTypeDescriptor)maskSettings).GetProperties(MaskSettingsViewModel.settingsCategory); } }
		protected sealed override bool ShowUseMaskAsDisplayFormat { get { return true; } }
		protected sealed override bool ShowBeepOnErrors { get { return true; } }
		protected sealed override PropertyDescriptor UseMaskAsDisplayFormatDescriptor { get { return maskSettings.GetUseMaskAsDisplayFormatDescriptor(); } }
		protected sealed override PropertyDescriptor BeepOnErrorsDescriptor { get { return maskSettings.GetBeepOnErrorsDescriptor(); } }
	}
}
