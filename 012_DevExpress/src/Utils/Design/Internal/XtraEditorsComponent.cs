/*
 * Event-argument classes let a collection editor request new items, announce cancelable changes
 * before they happen, report changes after they happen, and report property edits, display-text
 * requests and selection changes. The change arguments carry an action, the affected item and an
 * optional second target item. Most values are fixed at construction. Handlers return results only
 * through the few settable properties: Item and Items, DisplayText, and UpdateVisibleInfo.
 */
using DevExpress.Data;
using DevExpress.Utils.Design;
using DevExpress.Utils.Design.Internal;
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
namespace DevExpress.Utils.Design.Internal {
	public class QueryNewItemEventArgs : EventArgs {
		/// <summary>
		/// Only the item type info is set here; Item and Items start null and are settable, so a
		/// handler can supply the created object or a list.
		/// </summary>
		public QueryNewItemEventArgs(DXCollectionEditorBase.ItemTypeInfo itemTypeInfo) {
			ItemTypeInfo = itemTypeInfo;
		}
		public DXCollectionEditorBase.ItemTypeInfo ItemTypeInfo { get; private set; }
		public object Item { get; set; }
		public IList Items { get; set; }
	}
	public class CollectionChangedEventArgs : EventArgs {
		/// <summary>
		/// True for every new instance, with no constructor parameter to change it; only code in
		/// the same assembly can set it to false.
		/// </summary>
		internal bool IsCreatedItem = true;
		/// <summary>
		/// targetItem defaults to null for actions that involve a single item.
		/// </summary>
		public CollectionChangedEventArgs(CollectionAction action, object item, object targetItem = null) {
			Action = action;
			Item = item;
			TargetItem = targetItem;
		}
		public CollectionAction Action { get; private set; }
		public object Item { get; private set; }
		public object TargetItem { get; private set; }
	}
	public class CollectionChangingEventArgs : System.ComponentModel.CancelEventArgs {
		public CollectionChangingEventArgs(CollectionAction action, object item, object targetItem = null)
			: base(false) {
			Item = item;
			TargetItem = targetItem;
			Action = action;
		}
		public CollectionAction Action { get; private set; }
		public object Item { get; private set; }
		public object TargetItem { get; private set; }
	}
	public class PropertyItemChangedEventArgs : EventArgs {
		public PropertyItemChangedEventArgs(object item, string propertyName) {
			Item = item;
			PropertyName = propertyName;
		}
		/// <summary>
		/// Starts false and is the only settable value here, so a handler can set it.
		/// </summary>
		public bool UpdateVisibleInfo { get; set; }
		public object Item { get; private set; }
		public string PropertyName { get; private set; }
	}
	public class CustomDisplayTextEventArgs : EventArgs {
		public CustomDisplayTextEventArgs(object item, string fieldName) {
			Item = item;
			FieldName = fieldName;
		}
		/// <summary>
		/// Starts null; a handler can set it to supply text for the given item and field.
		/// </summary>
		public string DisplayText { get; set; }
		public object Item { get; private set; }
		public string FieldName { get; private set; }
	}
	public class SelectedItemChangedEventArgs : EventArgs {
		public SelectedItemChangedEventArgs(object selectedItem) {
			SelectedItem = selectedItem;
		}
		/// <summary>
		/// This internal overload also carries the full selection; the public constructor leaves
		/// SelectedItems null.
		/// </summary>
		internal SelectedItemChangedEventArgs(object selectedItem, object[] selectedItems) : this(selectedItem) {
			SelectedItems = selectedItems;
		}
		public object SelectedItem { get; private set; }
		public object[] SelectedItems { get; private set; }
	}
}
