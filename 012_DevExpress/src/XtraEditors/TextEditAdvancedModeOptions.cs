using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
#if !DX_STANDIN
using DevExpress.Data.Async;
using DevExpress.Data.Async.Helpers;
using DevExpress.Data.Filtering;
#endif
using DevExpress.Utils;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors {
	/// <summary>
	/// This converter hides the auto-complete properties for editors other than the basic text,
	/// button and memo editors.
	/// </summary>
#if !DX_STANDIN
	[TypeConverter(typeof(AdvancedModeOptionsObjectConverter))]
#endif
	public class TextEditAdvancedModeOptions {
		DefaultBoolean useDirectXPaint, allowCaretAnimation, allowSelectionAnimation;
		AutoCompleteSource autoCompleteSource;
		TextEditAutoCompleteMode autoCompleteMode;
		Color selectionColor;
		string label;
		AppearanceObject labelAppearance, shiftedLabelAppearance;
		AutoCompleteStringCollection autoCompleteCustomSource;
		bool shortcutsEnabled = true;
		/// <summary>
		/// The owner is required; every property change is forwarded to it, so a null owner would
		/// fail on the first change.
		/// </summary>
		public TextEditAdvancedModeOptions(RepositoryItemTextEdit owner) {
			this.useDirectXPaint = DefaultBoolean.Default;
			this.allowCaretAnimation = this.allowSelectionAnimation = DefaultBoolean.Default;
			this.autoCompleteMode = TextEditAutoCompleteMode.None;
			this.autoCompleteSource = AutoCompleteSource.None;
			this.labelAppearance = new AppearanceObject();
			this.shiftedLabelAppearance = new AppearanceObject();
			this.label = string.Empty;
			Owner = owner;
			// Changes to either label appearance are reported as option changes of the owner.
			LabelAppearance.Changed += OnLabelAppearanceChanged;
			ShiftedLabelAppearance.Changed += OnLabelAppearanceChanged;
		}
		RepositoryItemTextEdit Owner { get; set; }
		[Description("Gets or sets whether an editor uses the DirectX Hardware Acceleration. DirectX is required to support some of the unique editor features available when this editor is in Advanced Mode. See this property for more information about this mode: RepositoryItemTextEdit.UseAdvancedMode."), DXCategory(CategoryName.Appearance), DefaultValue(DefaultBoolean.Default)]
		public DefaultBoolean UseDirectXPaint {
			get { return useDirectXPaint; }
			set {
				// Each setter skips equal values, so the owner is notified only on real changes.
				if(UseDirectXPaint == value) return;
				useDirectXPaint = value;
				OnUseDirectXPaintChanged();
			}
		}
		void OnUseDirectXPaintChanged() {
			// The paint engine is switched only when the repository item is attached to a live
			// editor.
			Owner.OwnerEdit?.CheckPaintEngineChanged(UseDirectXPaint);
			OnPropertyChanged();
		}
		[Description("Gets or sets whether an editor should use updated caret animations when in Advanced Mode. See this property for more information about this mode: RepositoryItemTextEdit.UseAdvancedMode."), DXCategory(CategoryName.Appearance), DefaultValue(DefaultBoolean.Default)]
		public DefaultBoolean AllowCaretAnimation {
			get { return allowCaretAnimation; }
			set {
				if(AllowCaretAnimation == value) return;
				allowCaretAnimation = value;
				OnPropertyChanged();
			}
		}
		[Description("Gets or sets whether an editor should use updated selection animations when in Advanced Mode. See this property for more information about this mode: RepositoryItemTextEdit.UseAdvancedMode."), DXCategory(CategoryName.Appearance), DefaultValue(DefaultBoolean.Default)]
		public DefaultBoolean AllowSelectionAnimation {
			get { return allowSelectionAnimation; }
			set {
				if(AllowSelectionAnimation == value) return;
				allowSelectionAnimation = value;
				OnPropertyChanged();
			}
		}
		bool ShouldSerializeSelectionColor() { return SelectionColor != Color.Empty; }
		void ResetSelectionColor() { SelectionColor = Color.Empty; }
		[XtraSerializableProperty, DXCategory(CategoryName.Appearance), Description("Gets or sets the selection color. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode property is enabled.")]
		public Color SelectionColor {
			get { return selectionColor; }
			set {
				if(selectionColor == value) return;
				selectionColor = value;
				OnPropertyChanged();
			}
		}
		bool ShouldSerializeLabel() { return Label != string.Empty; }
		void ResetLabel() { Label = string.Empty; }
		[Description("Gets or sets the caption of the embedded editor label. TextEdit-based editors can have embedded labels only when in Advanced Mode. See this property for more information about this mode: RepositoryItemTextEdit.UseAdvancedMode."), DXCategory(CategoryName.Appearance), DefaultValue(""), Localizable(true)]
		public string Label {
			get { return label; }
			set {
				if(Label == value) return;
				label = value;
				OnLabelChanged();
			}
		}
		[Description("Gets or sets the source of auto-complete suggestions. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode option is enabled."), DXCategory(CategoryName.Behavior), DefaultValue(AutoCompleteSource.None)]
		public AutoCompleteSource AutoCompleteSource {
			get { return autoCompleteSource; }
			set {
				if(AutoCompleteSource == value) return;
				autoCompleteSource = value;
				OnAutoCompleteSourceChanged();
			}
		}
		[Description("Gets or sets text auto-completion mode. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode option is enabled."), DXCategory(CategoryName.Behavior), DefaultValue(TextEditAutoCompleteMode.None)]
		public TextEditAutoCompleteMode AutoCompleteMode {
			get { return autoCompleteMode; }
			set {
				if(AutoCompleteMode == value) return;
				autoCompleteMode = value;
				OnAutoCompleteModeChanged();
			}
		}
		/// <summary>
		/// Unlike the property getter, this returns null when no custom source has been created, so
		/// reading it does not allocate a collection.
		/// </summary>
		internal AutoCompleteStringCollection GetAutoCompleteCustomSource() { return autoCompleteCustomSource; }
		bool ShouldSerializeAutoCompleteCustomSource() { return autoCompleteCustomSource != null; }
		[Description("Gets or sets a custom collection of auto-complete suggestions. This property is in effect in advanced mode when the AutoCompleteSource option is set to CustomSource."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Behavior), Localizable(true)]
		[Editor("System.Windows.Forms.Design.ListControlStringCollectionEditor, System.Design", typeof(UITypeEditor))]
		public AutoCompleteStringCollection AutoCompleteCustomSource {
			get {
				// The collection is created lazily on first read so serialization can tell whether
				// one was ever used.
				if(autoCompleteCustomSource == null) {
					autoCompleteCustomSource = new AutoCompleteStringCollection();
					autoCompleteCustomSource.CollectionChanged += OnAutoCompleteCustomSourceChanged;
				}
				return autoCompleteCustomSource;
			}
			set {
				if(autoCompleteCustomSource == value) 
					return;
				// The handler moves from the old collection to the new one so only the current
				// collection reports changes. Replacing the collection does not notify the owner
				// itself.
				if(autoCompleteCustomSource != null)
					autoCompleteCustomSource.CollectionChanged -= OnAutoCompleteCustomSourceChanged;
				autoCompleteCustomSource = value;
				if(autoCompleteCustomSource != null)
					autoCompleteCustomSource.CollectionChanged += OnAutoCompleteCustomSourceChanged;
			}
		}
		void OnAutoCompleteCustomSourceChanged(object sender, CollectionChangeEventArgs e) {
			OnPropertyChanged();
		}
		void OnAutoCompleteModeChanged() {
			OnPropertyChanged();
		}
		void OnAutoCompleteSourceChanged() {
			OnPropertyChanged();
		}
		void OnLabelChanged() {
			// The edit controller, when present, is told directly so the embedded label refreshes.
#if !DX_STANDIN
			Owner.OwnerEdit?.EditController?.OnLabelChanged();
#endif
			OnPropertyChanged();
		}
		void ResetLabelAppearance() {
			LabelAppearance.Reset();
		}
		bool ShouldSerializeLabelAppearance() {
			return LabelAppearance.ShouldSerialize();
		}
		[Description("Gets the appearance settings of the embedded caption. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode property is enabled."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceObject LabelAppearance {
			get { return labelAppearance; }
		}
		void ResetShiftedLabelAppearance() {
			ShiftedLabelAppearance.Reset();
		}
		bool ShouldSerializeShiftedLabelAppearance() {
			return ShiftedLabelAppearance.ShouldSerialize();
		}
		[Description("Gets the appearance settings of the embedded caption. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode property is enabled."), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceObject ShiftedLabelAppearance {
			get { return shiftedLabelAppearance; }
		}
		[DXCategory(CategoryName.Behavior), Description("Gets or sets whether to enable keyboard shortcuts for the editor. This property is in effect if the RepositoryItemTextEdit.UseAdvancedMode option is enabled."), DefaultValue(true)]
		public bool ShortcutsEnabled {
			get { return shortcutsEnabled; }
			set {
				if(shortcutsEnabled == value) return;
				shortcutsEnabled = value;
				OnPropertyChanged();
			}
		}
		void OnLabelAppearanceChanged(object sender, EventArgs e) {
			OnPropertyChanged();
		}
		/// <summary>
		/// Assign copies fields directly, so the owner is not notified and the editor is not told
		/// of a paint-engine or label change. The custom source is shared by reference, not copied,
		/// and reading it on the source creates one there if it had none.
		/// </summary>
		public void Assign(TextEditAdvancedModeOptions options) {
			if(options == null)
				return;
			this.allowCaretAnimation = options.AllowCaretAnimation;
			this.allowSelectionAnimation = options.AllowSelectionAnimation;
			this.label = options.label;
			this.useDirectXPaint = options.UseDirectXPaint;
			this.selectionColor = options.SelectionColor;
			this.shiftedLabelAppearance.Assign(options.ShiftedLabelAppearance);
			this.labelAppearance.Assign(options.LabelAppearance);
			this.autoCompleteSource = options.AutoCompleteSource;
			this.autoCompleteMode = options.AutoCompleteMode;
			this.autoCompleteCustomSource = options.AutoCompleteCustomSource;
			this.shortcutsEnabled = options.ShortcutsEnabled;
		}
		void OnPropertyChanged() {
			Owner.OnPropertiesChangedInternal();
		}
		/// <summary>
		/// An empty string keeps the collapsed row in the property grid blank.
		/// </summary>
		public override string ToString() {
			return string.Empty;
		}
		/// <summary>
		/// Label appearances, the custom source and ShortcutsEnabled are not part of this check.
		/// </summary>
		internal bool ShouldSerialize() {
			return ShouldSerializeLabel() || UseDirectXPaint != DefaultBoolean.Default
				|| AllowCaretAnimation != DefaultBoolean.Default || AllowSelectionAnimation != DefaultBoolean.Default
				|| SelectionColor != Color.Empty || AutoCompleteSource != AutoCompleteSource.None
				|| AutoCompleteMode != TextEditAutoCompleteMode.None;
		}
		/// <summary>
		/// Reset goes through the setters, so each changed value notifies the owner. Appearances,
		/// the custom source and ShortcutsEnabled are left as they are.
		/// </summary>
		internal void Reset() {
			ResetLabel();
			UseDirectXPaint = DefaultBoolean.Default;
			AllowSelectionAnimation = DefaultBoolean.Default;
			AllowCaretAnimation = DefaultBoolean.Default;
			SelectionColor = Color.Empty;
			AutoCompleteMode = TextEditAutoCompleteMode.None;
			AutoCompleteSource = AutoCompleteSource.None;
		}
	}
#if !DX_STANDIN
	public class AdvancedModeOptionsObjectConverter : ExpandableObjectConverter {
		static readonly string DevExpressPrefix = "DevExpress";
		static readonly string AutoCompleteSourceDisplayName = "AutoCompleteSource";
		static readonly string AutoCompleteModeDisplayName = "AutoCompleteMode";
		static readonly string AutoCompleteCustomSourceDisplayName = "AutoCompleteCustomSource";
		public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object _value, Attribute[] attributes) {
			PropertyDescriptorCollection collection = base.GetProperties(context, _value, attributes);
			object instance = context?.Instance;
			PropertyDescriptor propertyDescriptor = context?.PropertyDescriptor;
			if(propertyDescriptor == null || instance == null)
				return collection;
			Type instanceType = instance.GetType();
			string @namespace = instanceType.Namespace;
			// A type from another namespace is treated as a subclass of a toolkit type, and its
			// base type is compared instead.
			if(@namespace != null && !@namespace.StartsWith(DevExpressPrefix))
				instanceType = instanceType.GetBaseType();
			// Only these exact types keep the auto-complete properties; other descendants, such as
			// derived editors in the toolkit namespace, lose them.
			if(instanceType == typeof(RepositoryItemTextEdit) || instanceType == typeof(RepositoryItemButtonEdit) || 
				instanceType == typeof(RepositoryItemMemoEdit)) {
				return collection;
			}
			List<PropertyDescriptor> filteredDescriptors = new List<PropertyDescriptor>();
			foreach(PropertyDescriptor descriptor in collection) {
				string displayName = descriptor.DisplayName;
				// Properties are filtered by display name, so a rename of any of them would stop
				// the filtering.
				if(!string.Equals(displayName, AutoCompleteSourceDisplayName) &&
					!string.Equals(displayName, AutoCompleteModeDisplayName) &&
					!string.Equals(displayName, AutoCompleteCustomSourceDisplayName))
					filteredDescriptors.Add(descriptor);
			}
			return new PropertyDescriptorCollection(filteredDescriptors.ToArray());
		}
	}
#endif
}
