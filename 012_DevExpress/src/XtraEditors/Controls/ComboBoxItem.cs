/*
 * Wraps one value as a combo box item, and GetIdentity returns that same value as the item's
 * identity. Setting Value calls OnChanged only when the new value differs.
 */
using DevExpress.Utils;
using DevExpress.Data.Access;
using System.ComponentModel;
using DevExpress.Utils.Editors;
namespace DevExpress.XtraEditors.Controls {
	#region ComboBoxItem
	[DataPrimitive]
	public class ComboBoxItem {
		object itemValue;
		public ComboBoxItem() : this(null) { }
		public ComboBoxItem(object val) {
			this.itemValue = val;
		}
		[
		DXCategory(CategoryName.Data),
		DefaultValue(null),
		Description("Gets or sets the item value. This value is assigned to the editor’s edit value when users select the item."),
		Editor(typeof(UIObjectEditor), typeof(System.Drawing.Design.UITypeEditor)),
		TypeConverter(typeof(ObjectEditorTypeConverter))
		]
		public virtual object Value {
			get { return itemValue; }
			set {
				// On object, == compares references, so a separately boxed equal value still
				// counts as a change: two boxed 5s differ.
				if(Value == value) return;
				itemValue = value;
				OnChanged();
			}
		}
		protected internal virtual object GetIdentity() {
			return itemValue;
		}
		protected virtual void OnChanged() { }
	}
	#endregion ComboBoxItem
}
