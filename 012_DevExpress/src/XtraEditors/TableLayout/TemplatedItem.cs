/*
 * A tile item used as a table-layout template. It overrides the factory methods so that its
 * elements, element collection and view info are the templated variants, and it raises property
 * changes through PropertyChanged with a null property name. For HTML rendering it can route
 * image, display-value and value lookups to an attached HtmlValueProvider, passing its own Index
 * with the field name; without a provider the base item answers. ItemTemplateOwner, State and
 * SkipTableRowDpiScaling carry data that the templated elements and view info read.
 */
using System;
using DevExpress.Utils.Serializing;
using DevExpress.Utils.Html;
using System.ComponentModel;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.TableLayout {
	public class TemplatedItem : TileItem {
		[XtraSerializablePropertyId(1)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[XtraSerializableProperty(XtraSerializationVisibility.Collection, false, true, false)]
		[Description(""), DXCategory("Behavior")]
		public new TemplatedItemElementCollection Elements {
			// Shadows the base property with the templated collection type; the cast yields null
			// if the base collection is of another type.
			get { return base.Elements as TemplatedItemElementCollection; }
			set { if(base.Elements is TemplatedItemElementCollection) { value = value as TemplatedItemElementCollection; } }
		}
		/// <summary>
		/// Returns the first element bound to fieldName, or null when there is no collection.
		/// </summary>
		public TemplatedItemElement this[string fieldName] {
			get {
				if(Elements == null) return null;
				return Elements[fieldName];
			}
		}
		public TemplatedItemElement GetElementByName(string name) {
			if(Elements == null) return null;
			return Elements.GetElementByName(name);
		}
		#region events
		public event PropertyChangedEventHandler PropertyChanged;
		/// <summary>
		/// A null property name, which by the INotifyPropertyChanged convention means any property
		/// may have changed.
		/// </summary>
		void OnChanged() {
			if(PropertyChanged != null) {
				PropertyChanged(this, new PropertyChangedEventArgs(null));
			}
		}
		/// <summary>
		/// The base handling runs before the notification, so listeners see the updated item.
		/// </summary>
		protected internal override void OnPropertiesChanged() {
			base.OnPropertiesChanged();
			OnChanged();
		}
		#endregion
		protected override void Dispose(bool disposing) {
			// The value provider is detached before base disposal, so the disposed item keeps no
			// reference to it.
			HtmlValueProvider = null;
			base.Dispose(disposing);
		}
		protected override TileItemElement CreateTileItemElement() {
			return new TemplatedItemElement();
		}
		protected override TileItemElementCollection CreateElementCollection() {
			return new TemplatedItemElementCollection(this);
		}
		protected internal override TileItemViewInfo CreateViewInfo() {
			return new TemplatedItemViewInfo(this);
		}
		/// <summary>
		/// TemplatedItemElement.DrawAsImageField reads this to look up the column bound to an
		/// element.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ISupportItemTemplate ItemTemplateOwner { get; set; }
		/// <summary>
		/// When true, TemplatedItemViewInfo keeps the table's vertical scale factor at 1.
		/// </summary>
		protected internal virtual bool SkipTableRowDpiScaling { get; set; }
		/// <summary>
		/// Drives the SVG state and the HTML focus and select flags in TemplatedItemViewInfo.
		/// </summary>
		protected internal virtual ObjectState State { get; set; }
		internal IHtmlRowValueProvider HtmlValueProvider { get; set; }
		protected override object GetHtmlImages() {
			if(HtmlValueProvider != null)
				return HtmlValueProvider.GetHtmlImages();
			return base.GetHtmlImages();
		}
		protected internal virtual int Index { get; set; }
		protected override string GetHtmlDisplayValue(string fieldName) {
			// With a provider attached, the value is looked up by this item's Index and the field
			// name rather than taken from the item itself.
			if(HtmlValueProvider != null)
				return HtmlValueProvider.GetHtmlDisplayValue(Index, fieldName);
			return base.GetHtmlDisplayValue(fieldName);
		}
		protected override object GetHtmlValue(string fieldName) {
			if(HtmlValueProvider != null)
				return HtmlValueProvider.GetHtmlValue(Index, fieldName);
			return base.GetHtmlValue(fieldName);
		}
	}
}
