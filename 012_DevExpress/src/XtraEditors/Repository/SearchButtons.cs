/*
 * Defines four editor button kinds and the two collections that keep such buttons in step with a
 * search control's button list. The four buttons differ only in the predefined kind they report.
 * SearchControlButtonCollection owns a SearchControlDefaultButtonCollection that is keyed by
 * button type. Outside initialization, adding a default button registers it there and, if it is
 * visible, inserts it at its own index instead of appending it. When a registered button's
 * visibility changes, the default collection recomputes its index and reports an Add or Remove
 * back to the parent, which adds or removes the underlying button.
 */
using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Collections;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.XtraEditors.Controls;
namespace DevExpress.XtraEditors.Repository {
	/// <summary>
	/// Reports the SearchBy kind and is pinned to the left side.
	/// </summary>
	public class SearchByButton : DefaultEditorButton {
		[EditorButtonPreferredConstructor]
		public SearchByButton() { }
		public SearchByButton(int width, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, bool enableImageTransparency) : base(width, imageLocation, image, allowGlyph, enableImageTransparency) { }
		public SearchByButton(string caption, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, DevExpress.Utils.AppearanceObject appearance) : base(caption, toolTip, tag, superTip, appearance) { }
		/// <summary>
		/// Both long overloads ignore the enabled and visible arguments and always pass true to the
		/// base for each.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public SearchByButton(string caption, int width, bool enabled, bool visible, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageLocation, image, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[EditorButtonPreferredConstructor]
		public SearchByButton(string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageOptions, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool IsLeft {
			get { return true; }
			set { }
		}
		protected override ButtonPredefines GetKind() {
			return ButtonPredefines.SearchBy;
		}
	}
	/// <summary>
	/// Has the same constructor set as SearchByButton, including the ignored enabled and visible
	/// arguments, but reports the MRU kind and keeps the inherited IsLeft.
	/// </summary>
	public class MRUButton : DefaultEditorButton {
		[EditorButtonPreferredConstructor]
		public MRUButton() { }
		public MRUButton(int width, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, bool enableImageTransparency) : base(width, imageLocation, image, allowGlyph, enableImageTransparency) { }
		public MRUButton(string caption, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, DevExpress.Utils.AppearanceObject appearance) : base(caption, toolTip, tag, superTip, appearance) { }
		[EditorBrowsable(EditorBrowsableState.Never)]
		public MRUButton(string caption, int width, bool enabled, bool visible, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageLocation, image, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[EditorButtonPreferredConstructor]
		public MRUButton(string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageOptions, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		protected override ButtonPredefines GetKind() {
			return ButtonPredefines.MRU;
		}
	}
	/// <summary>
	/// Has the same constructor pattern and reports the Clear kind.
	/// </summary>
	public class ClearButton : DefaultEditorButton {
		[EditorButtonPreferredConstructor]
		public ClearButton() { }
		public ClearButton(int width, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, bool enableImageTransparency) : base(width, imageLocation, image, allowGlyph, enableImageTransparency) { }
		public ClearButton(string caption, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, DevExpress.Utils.AppearanceObject appearance) : base(caption, toolTip, tag, superTip, appearance) { }
		[EditorBrowsable(EditorBrowsableState.Never)]
		public ClearButton(string caption, int width, bool enabled, bool visible, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageLocation, image, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[EditorButtonPreferredConstructor]
		public ClearButton(string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageOptions, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		protected override ButtonPredefines GetKind() {
			return ButtonPredefines.Clear;
		}
	}
	/// <summary>
	/// Has the same constructor pattern but reports the Glyph kind.
	/// </summary>
	public class PickerButton : DefaultEditorButton {
		[EditorButtonPreferredConstructor]
		public PickerButton() { }
		public PickerButton(int width, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, bool enableImageTransparency) : base(width, imageLocation, image, allowGlyph, enableImageTransparency) { }
		public PickerButton(string caption, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, DevExpress.Utils.AppearanceObject appearance) : base(caption, toolTip, tag, superTip, appearance) { }
		[EditorBrowsable(EditorBrowsableState.Never)]
		public PickerButton(string caption, int width, bool enabled, bool visible, ImageLocation imageLocation, System.Drawing.Image image, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageLocation, image, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		[EditorButtonPreferredConstructor]
		public PickerButton(string caption, int width, bool enabled, bool visible, EditorButtonImageOptions imageOptions, bool allowGlyph, DevExpress.Utils.KeyShortcut shortcut, DevExpress.Utils.AppearanceObject appearance, string toolTip, object tag, DevExpress.Utils.SuperToolTip superTip, bool enableImageTransparency) : base(caption, width, true, true, imageOptions, allowGlyph, shortcut, appearance, toolTip, tag, superTip, enableImageTransparency) { }
		protected override ButtonPredefines GetKind() {
			return ButtonPredefines.Glyph;
		}
	}
	/// <summary>
	/// Holds at most one default button per concrete type and relays their visibility changes to
	/// the owning search collection.
	/// </summary>
	public class SearchControlDefaultButtonCollection : IEnumerable<IDefaultEditorButton> {
		/// <summary>
		/// Keys are runtime types, so two instances of one class cannot both be registered. IndexOf
		/// and the enumerator walk this dictionary's order.
		/// </summary>
		Dictionary<Type, IDefaultEditorButton> defaultButtonCollection;
		ISearchEditorButtonCollection parentCollection;
		public SearchControlDefaultButtonCollection(ISearchEditorButtonCollection parentCollection) {
			defaultButtonCollection = new Dictionary<Type, IDefaultEditorButton>();
			this.parentCollection = parentCollection;
		}
		public void Add(IDefaultEditorButton button) {
			// A second button of an already registered type is ignored silently: it is neither
			// stored nor subscribed.
			if(defaultButtonCollection.ContainsKey(button.GetType())) return;
			defaultButtonCollection.Add(button.GetType(), button);
			button.VisibleChanged += ButtonVisibleChanged;
		}
		protected virtual void ButtonVisibleChanged(object sender, BaseOptionChangedEventArgs e) {
			IDefaultEditorButton button = sender as IDefaultEditorButton;
			// The event's NewValue is cast straight to bool, so it must carry the new Visible
			// value.
			bool isVisible = (bool)e.NewValue;
			if(isVisible) {
				// Before the parent is told, the button's index is refreshed from its position
				// among the visible registered buttons.
				button.Button.SetIndex(IndexOf(button));
			}
			// The button itself travels as the element: Add when it is shown, Remove when it is
			// hidden.
			CollectionChangeEventArgs args = new CollectionChangeEventArgs(isVisible ? CollectionChangeAction.Add :
				CollectionChangeAction.Remove, sender);
			OnDefaultButtonVisibleChanged(args);
		}
		public void Remove(IDefaultEditorButton button) {
			// Lookup is by type, so removing a button whose type is not registered does nothing.
			if(!defaultButtonCollection.ContainsKey(button.GetType())) return;
			button.VisibleChanged -= ButtonVisibleChanged;
			defaultButtonCollection.Remove(button.GetType());
		}
		public IDefaultEditorButton this[System.Type type] {
			get {
				IDefaultEditorButton res;
					// Returns null for a type that has no registered button.
					defaultButtonCollection.TryGetValue(type, out res);
				return res;
			}
			set {
				// Assigning null is ignored.
				if(defaultButtonCollection == null || value == null) return;
				// The old entry must exist; otherwise the dictionary indexer throws
				// KeyNotFoundException. The subscription moves from the old instance to the new
				// one.
				defaultButtonCollection[type].VisibleChanged -= ButtonVisibleChanged;
				value.VisibleChanged += ButtonVisibleChanged;
				defaultButtonCollection[type] = value;
			}
		}
		/// <summary>
		/// Counts the visible buttons up to and including the target. For example, with A visible,
		/// B hidden and C visible, asking for C gives -1→0 at A, 0 at B and 1 at C, so the result
		/// is 1. A hidden target gets the count of visible buttons before it minus one, and an
		/// unregistered one gets -1.
		/// </summary>
		public int IndexOf(IDefaultEditorButton button) {
			int index = -1;
			foreach(IDefaultEditorButton item in this) {
				if(item.Visible) index++;
				if(button == item) return index;
			}
			return -1;
		}
		/// <summary>
		/// Hands the change to the owning collection, which turns it into an add or a remove of the
		/// real button.
		/// </summary>
		void OnDefaultButtonVisibleChanged(CollectionChangeEventArgs args) {
			parentCollection.OnDefaultButtonsCollectionChanged(args);
		}
		/// <summary>
		/// Yields the stored buttons in dictionary order, not in the order of their on-screen
		/// indexes.
		/// </summary>
		public IEnumerator<IDefaultEditorButton> GetEnumerator() {
			foreach(KeyValuePair<System.Type, IDefaultEditorButton> item in defaultButtonCollection)
				yield return item.Value;
		}
		IEnumerator IEnumerable.GetEnumerator() {
			return GetEnumerator();
		}
	}
	/// <summary>
	/// A button list for a search control that routes default buttons through its own registry.
	/// </summary>
	public class SearchControlButtonCollection : EditorButtonCollection, ISearchEditorButtonCollection {
		SearchControlDefaultButtonCollection defaultButtons;
		/// <summary>
		/// Nesting depth of BeginInit/EndInit; Initialize is true while it is above zero.
		/// </summary>
		int _initialize;
		public SearchControlButtonCollection() {
			defaultButtons = new SearchControlDefaultButtonCollection(this);
		}
		public override int Add(EditorButton button) {
			// When AddDefaultButton has already placed or registered the button, the base Add is
			// skipped and 0 is returned instead of a real position.
			if(!AddDefaultButton(button)) return 0;
			return base.Add(button);
		}
		bool AddDefaultButton(EditorButton btn) {
			IDefaultEditorButton defaultBtn = btn as IDefaultEditorButton;
			if(defaultBtn == null) return true;
			// During initialization a button replaces a registered one of the same type, and true
			// lets the base append it in load order without any index placement.
			if(Initialize) {
				if(defaultButtons[defaultBtn.GetType()] != null) defaultButtons[defaultBtn.GetType()] = defaultBtn;
				return true;
			}
			// Outside initialization the button is registered first, so later visibility changes
			// reach this collection.
			defaultButtons.Add(defaultBtn);
			// A hidden default button is only registered. It enters the list when its visibility
			// event reports Add. Returning false stops Add from appending a second copy.
			if(defaultBtn.Visible) Insert(defaultBtn.Index, defaultBtn.Button);
			return false;
		}
		/// <summary>
		/// Calls may nest; each BeginInit needs a matching EndInit before visibility notifications
		/// are handled again.
		/// </summary>
		public void BeginInit() { _initialize++; }
		public void EndInit() { _initialize--; }
		protected bool Initialize { get { return _initialize > 0; } }
		void ISearchEditorButtonCollection.Remove(EditorButton button) {
			Remove(button);
		}
		void ISearchEditorButtonCollection.OnDefaultButtonsCollectionChanged(CollectionChangeEventArgs args) {
			// Visibility changes during initialization do not touch the list.
			if(Initialize) return;
			IDefaultEditorButton defaultBtn = args.Element as IDefaultEditorButton;
			if(defaultBtn == null) return;
			// Showing a button sends it through Add, so it passes through AddDefaultButton again.
			if(args.Action == CollectionChangeAction.Add) Add(defaultBtn.Button);
			if(args.Action == CollectionChangeAction.Remove) Remove(defaultBtn.Button);
		}
		protected internal IDefaultEditorButton GetDefaultButton(System.Type key) {
			// Guards the lookup; an unknown key yields null through the indexer.
			if(defaultButtons == null) return null;
			return defaultButtons[key];
		}
		/// <summary>
		/// Rebuilds the list from another collection. The update is wrapped in try/finally, so
		/// EndUpdate runs even if copying fails.
		/// </summary>
		public override void Assign(EditorButtonCollection collection) {
			BeginUpdate();
			try {
				Clear();
				for (int i = 0; i < collection.Count; i++) {
					EditorButton btn = collection[i];
					// Default buttons in the source are skipped; only ordinary buttons are copied.
					if(btn is DefaultEditorButton) continue;
					// Each ordinary button is copied into a fresh EditorButton, so the two
					// collections do not share instances.
					EditorButton newBtn = new EditorButton();
					newBtn.Assign(btn);
					Add(newBtn);
				}				
			}
			finally {
				EndUpdate();
			}
		}
	}
}
