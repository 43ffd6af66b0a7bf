/*
 * Presents an arbitrary item to property grids and designers as an ICustomTypeDescriptor. Parent
 * is carried alongside the item. Most members forward to TypeDescriptor with noCustomTypeDesc set
 * to true, which reads the item's own metadata without recursing into any custom descriptor it
 * implements. Events are hidden behind empty collections, and the component name is always empty.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
namespace DevExpress.XtraEditors {
   public class TileControlObjectDescriptor : ICustomTypeDescriptor {
		IComponent parentCore;
		object itemCore;
		public IComponent Parent { get { return parentCore; } }
		public object Item { get { return itemCore; } }
		public TileControlObjectDescriptor(object item, IComponent parent) {
			this.itemCore = item;
			this.parentCore = parent;
		}
		AttributeCollection ICustomTypeDescriptor.GetAttributes() {
			// Passing true skips the item's own ICustomTypeDescriptor, so its class attributes are
			// read directly.
			return TypeDescriptor.GetAttributes(Item, true);
		}
		string ICustomTypeDescriptor.GetClassName() {
			return TypeDescriptor.GetClassName(Item, true);
		}
		string ICustomTypeDescriptor.GetComponentName() {
			return "";
		}
		TypeConverter ICustomTypeDescriptor.GetConverter() {
			return TypeDescriptor.GetConverter(Item, true);
		}
		EventDescriptor ICustomTypeDescriptor.GetDefaultEvent() {
			return TypeDescriptor.GetDefaultEvent(Item, true);
		}
		PropertyDescriptor ICustomTypeDescriptor.GetDefaultProperty() {
			return TypeDescriptor.GetDefaultProperty(Item, true);
		}
		object ICustomTypeDescriptor.GetEditor(Type editorBaseType) {
			return TypeDescriptor.GetEditor(Item, editorBaseType, true);
		}
		EventDescriptorCollection ICustomTypeDescriptor.GetEvents() {
			// Returning empty collections leaves a property grid with no events to show for the
			// item.
			return EventDescriptorCollection.Empty; 
		}
		EventDescriptorCollection ICustomTypeDescriptor.GetEvents(Attribute[] attributes) {
			return EventDescriptorCollection.Empty; 
		}
		PropertyDescriptorCollection ICustomTypeDescriptor.GetProperties() {
			return TypeDescriptor.GetProperties(Item, true);
		}
		PropertyDescriptorCollection ICustomTypeDescriptor.GetProperties(Attribute[] attributes) {
			return TypeDescriptor.GetProperties(Item, attributes, true);
		}
		object ICustomTypeDescriptor.GetPropertyOwner(PropertyDescriptor p) {
			// Returning the item rather than this wrapper makes property descriptors read and
			// write values on the wrapped object.
			return Item;
		}
	}
}
