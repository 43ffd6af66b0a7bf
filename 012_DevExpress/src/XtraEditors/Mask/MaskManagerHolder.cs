/*
 * Keeps a MaskProperties object and the mask manager built from it in step with each other. The
 * Mask getter lazily adopts the repository item's mask, and the Mask setter rebuilds the manager
 * before moving its event subscriptions to the new mask. BeforeChange events check a proposed
 * setting by building a throwaway manager from a scratch copy that holds the new value, so a
 * setting that cannot produce a manager is rejected before it is applied. AfterChange and
 * settings-changed events rebuild the live manager. BeginInitMask and EndInitMask nest as a
 * counter; while the counter is nonzero, ChangeManager clears the manager and
 * UseSimpleMaskStrategy reports true.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Windows.Forms;
using DevExpress.Data.Mask;
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.XtraEditors.Design;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.Drawing;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.Mask.Design;
using DevExpress.XtraEditors.Popup;
using DevExpress.XtraEditors.Repository;
namespace DevExpress.XtraEditors.Mask {
	/// <summary>
	/// Subclasses supply the repository item, the manager factory, and the handlers that are
	/// attached to each created manager.
	/// </summary>
	abstract class MaskManagerHolder {
		MaskProperties _mask;
		DevExpress.Data.Mask.MaskManager _manager;
		protected abstract RepositoryItemTextEdit GetRepositoryItem();
		protected abstract DevExpress.Data.Mask.MaskManager CreateMaskManager(MaskProperties mask);
		protected abstract void OnManagerEditTextChanged(object sender, EventArgs e);
		protected abstract void OnManagerEditTextChanging(object sender, MaskChangingEventArgs e);
		protected abstract void OnLocalEditAction(object sender, CancelEventArgs e);
		/// <summary>
		/// Nesting depth of BeginInitMask/EndInitMask calls; zero means no initialization is in
		/// progress.
		/// </summary>
		int _initializeInProgress;
		public bool IsInitializeInProgress {
			get { return _initializeInProgress != 0; }
		}
		public void BeginInitMask() {
			// After the increment the counter is normally nonzero, so the call returns without
			// rebuilding.
			_initializeInProgress++;
			if(IsInitializeInProgress) return;
			ChangeManager(Mask);
		}
		public void EndInitMask() {
			// When the count drops back to zero, the manager is rebuilt once from the current
			// Mask. For example, Begin, Begin, End leaves the count at 1 with no rebuild, and the
			// final End rebuilds.
			_initializeInProgress--;
			if(IsInitializeInProgress) return;
			ChangeManager(Mask);
		}
		public bool UseSimpleMaskStrategy {
			// This reports true during initialization even if an older manager object still
			// exists.
			get { return IsInitializeInProgress || _manager == null; }
		}
		public bool IsManagerCreated {
			get { return _manager != null; }
		}
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		public MaskProperties Mask {
			get {
				if(_mask == null) {
					// The assignment goes through the setter so that the adopted mask gets
					// subscribed and a manager gets built. With no repository item, a plain new
					// MaskProperties is used instead.
					Mask = CreateMaskProperties(true);
				}
				return _mask;
			}
			protected set {
				// ChangeManager runs before the swap, so an exception thrown while building leaves
				// the previous mask and its subscriptions untouched.
				ChangeManager(value);
				UnsubscribeMaskPropertiesEvents();
				_mask = value;
				SubscribeMaskPropertiesEvents();
			}
		}
		void SubscribeMaskPropertiesEvents() {
			if(_mask == null) return;
			_mask.BeforeChange += OnMaskBeforeChanged;
			_mask.AfterChange += OnMaskAfterChanged;
			_mask.SettingsPropertyChanged += OnMaskSettingsPropertyChanged;
		}
		void UnsubscribeMaskPropertiesEvents() {
			if(_mask == null) return;
			_mask.SettingsPropertyChanged -= OnMaskSettingsPropertyChanged;
			_mask.BeforeChange -= OnMaskBeforeChanged;
			_mask.AfterChange -= OnMaskAfterChanged;
		}
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		public DevExpress.Data.Mask.MaskManager ActualManager {
			get {
				if(_manager == null) {
					// The result can still be null, for example when MaskType is None or
					// initialization is in progress.
					EnsureManager();
				}
				return _manager;
			}
		}
		/// <summary>
		/// Reset detaches from both the mask events and the manager but keeps the _mask reference,
		/// so later mask edits no longer rebuild anything here.
		/// </summary>
		public void Reset() {
			UnsubscribeMaskPropertiesEvents();
			SetManagerCore(null);
		}
		/// <summary>
		/// With true, this returns the repository item's own shared Mask; with false, it asks the
		/// item for a new instance, which ValidateManager uses as a scratch copy.
		/// </summary>
		MaskProperties CreateMaskProperties(bool useRepositoryItemMask) {
			RepositoryItemTextEdit properties = GetRepositoryItem();
			if (properties == null)
				return new MaskProperties();
			if (!useRepositoryItemMask)
				return properties.CreateMaskProperties();
			return properties.Mask;
		}
		void ChangeManager(MaskProperties mask) {
			// Initialization in progress or a None mask type means there is no manager.
			if(IsInitializeInProgress || mask.MaskType == MaskType.None) {
				SetManagerCore(null);
				return;
			}
			DevExpress.Data.Mask.MaskManager manager = CreateMaskManagerWithCheck(mask);
			manager = OnCreateManagerCore(manager);
			SetManagerCore(manager);
		}
		/// <summary>
		/// The MaskSettings path still builds from Mask, and it goes through CreateMaskManager
		/// without the null check, so a null result just leaves the manager unset.
		/// </summary>
		void ChangeManager(MaskSettings maskSettings) {
			if(IsInitializeInProgress || maskSettings == null || !maskSettings.HasValue) {
				SetManagerCore(null);
				return;
			}
			DevExpress.Data.Mask.MaskManager manager = CreateMaskManager(Mask);
			manager = OnCreateManagerCore(manager);
			SetManagerCore(manager);
		}
		DevExpress.Data.Mask.MaskManager OnCreateManagerCore(DevExpress.Data.Mask.MaskManager manager) {
			// The handlers attached here are detached again in SetManagerCore when this manager is
			// replaced.
			if(manager != null) {
				manager.EditTextChanged += OnManagerEditTextChanged;
				manager.EditTextChanging += OnManagerEditTextChanging;
				manager.LocalEditAction += OnLocalEditAction;
			}
			return manager;
		}
		void SetManagerCore(DevExpress.Data.Mask.MaskManager manager) {
			// Detaching from the outgoing manager first stops it from calling back into this
			// holder.
			if(_manager != null) {
				_manager.EditTextChanged -= OnManagerEditTextChanged;
				_manager.EditTextChanging -= OnManagerEditTextChanging;
				_manager.LocalEditAction -= OnLocalEditAction;
			}
			_manager = manager;
		}
		/// <summary>
		/// This builds a scratch properties object from the current values with the one changing
		/// value substituted, then creates a manager only to check it; the manager is discarded. It
		/// is skipped during initialization and for a None mask type.
		/// </summary>
		void ValidateManager(MaskType maskType, string editMask, AutoCompleteType autoComplete,
			bool showPlaceHolders, char placeHolder, bool saveLiteral, bool ignoreMaskBlank, CultureInfo culture) {
			if(IsInitializeInProgress || maskType == MaskType.None) return;
			MaskProperties properties = CreateMaskProperties(false);
			properties.MaskType = maskType;
			properties.EditMask = editMask;
			properties.AutoComplete = autoComplete;
			properties.ShowPlaceHolders = showPlaceHolders;
			properties.PlaceHolder = placeHolder;
			properties.SaveLiteral = saveLiteral;
			properties.IgnoreMaskBlank = ignoreMaskBlank;
			properties.Culture = culture;
			CreateMaskManagerWithCheck(properties);
		}
		DevExpress.Data.Mask.MaskManager CreateMaskManagerWithCheck(MaskProperties mask) {
			DevExpress.Data.Mask.MaskManager manager = CreateMaskManager(mask);
			if(manager == null) {
				// A factory that returns null is reported through the mask's ThrowNullManager.
				mask.ThrowNullManager();
			}
			return manager;
		}
		void EnsureManager() {
			RepositoryItemTextEdit properties = GetRepositoryItem();
			// When the repository item has MaskSettings, those take precedence over the
			// MaskProperties path.
			if(properties == null || !properties.HasMaskSettings) {
				ChangeManager(Mask);
			} else {
				ChangeManager(properties.MaskSettings);
			}
		}
		internal void EnsureManager(MaskProperties mask, RepositoryItemTextEdit properties) {
			// This acts only when no manager exists, the legacy mask type is None, and settings
			// are present, so settings-based masks still get a manager.
			if(_manager == null && mask.MaskType == MaskType.None && properties.HasMaskSettings) {
				ChangeManager(properties.MaskSettings);
			}
		}
		void OnMaskBeforeChanged(object sender, DevExpress.XtraEditors.Controls.ChangeEventArgs e) {
			MaskProperties mask = sender as MaskProperties;
			// e.Value holds the proposed value, and e.Name selects which ValidateManager argument
			// it replaces. Names that are not listed are not validated.
			switch(e.Name) {
				case "MaskType":
					ValidateManager((MaskType)e.Value, mask.EditMask, mask.AutoComplete,
						mask.ShowPlaceHolders, mask.PlaceHolder, mask.SaveLiteral, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "EditMask":
					ValidateManager(mask.MaskType, (string)e.Value, mask.AutoComplete,
						mask.ShowPlaceHolders, mask.PlaceHolder, mask.SaveLiteral, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "AutoComplete":
					ValidateManager(mask.MaskType, mask.EditMask, (AutoCompleteType)e.Value,
						mask.ShowPlaceHolders, mask.PlaceHolder, mask.SaveLiteral, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "ShowPlaceHolders":
					ValidateManager(mask.MaskType, mask.EditMask, mask.AutoComplete,
						(bool)e.Value, mask.PlaceHolder, mask.SaveLiteral, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "PlaceHolder":
					ValidateManager(mask.MaskType, mask.EditMask, mask.AutoComplete,
						mask.ShowPlaceHolders, (char)e.Value, mask.SaveLiteral, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "SaveLiteral":
					ValidateManager(mask.MaskType, mask.EditMask, mask.AutoComplete,
						mask.ShowPlaceHolders, mask.PlaceHolder, (bool)e.Value, mask.IgnoreMaskBlank, mask.Culture);
					break;
				case "IgnoreMaskBlank":
					ValidateManager(mask.MaskType, mask.EditMask, mask.AutoComplete,
						mask.ShowPlaceHolders, mask.PlaceHolder, mask.SaveLiteral, (bool)e.Value, mask.Culture);
					break;
				case "Culture":
					ValidateManager(mask.MaskType, mask.EditMask, mask.AutoComplete,
						mask.ShowPlaceHolders, mask.PlaceHolder, mask.SaveLiteral, mask.IgnoreMaskBlank, (CultureInfo)e.Value);
					break;
			}
		}
		void OnMaskAfterChanged(object sender, EventArgs e) {
			// The manager is rebuilt from the mask after the change has been applied.
			ChangeManager(sender as MaskProperties);
		}
		void OnMaskSettingsPropertyChanged(object sender, PropertyChangedEventArgs e) {
			// A sender that is not MaskSettings becomes null, which clears the manager.
			ChangeManager(sender as MaskSettings);
		}
	}
}
