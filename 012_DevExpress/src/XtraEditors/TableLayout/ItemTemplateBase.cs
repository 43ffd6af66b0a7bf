/*
 * Wraps a lazily created TemplatedItem and exposes its table layout (rows, columns, spans) and its
 * elements as properties the designer serializes, so a template can be edited and stored as one
 * object. Property changes raised by the inner item are raised again from this object's own
 * PropertyChanged with the same property name. Assign copies layout, name and elements from
 * another template, and the ITileItemProvider implementation hands out the inner item.
 */
using System.Linq;
using DevExpress.Utils.Serializing;
using System.Windows.Forms;
using System.ComponentModel;

namespace DevExpress.XtraEditors.TableLayout {
	public class ItemTemplateBase : ITileItemProvider {
		/// <summary>
		/// Rows, Columns, Spans and Elements all read through TemplateCore, so reading any of them
		/// creates the inner item. Content serialization means the designer writes their contents
		/// rather than replacing the collections.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DXCategory("Properties")]
		public TableRowDefinitionCollection Rows {
			get { return TemplateCore.OptionsTableLayout.Rows; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DXCategory("Properties")]
		public TableColumnDefinitionCollection Columns {
			get { return TemplateCore.OptionsTableLayout.Columns; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DXCategory("Properties")]
		public TableSpanCollection Spans {
			get { return TemplateCore.OptionsTableLayout.Spans; }
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DXCategory("Properties")]
		public TemplatedItemElementCollection Elements {
			get { return TemplateCore.Elements; }
		}
		TemplatedItem templateItem;
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TemplatedItem TemplateCore {
			get {
				// The inner item is created and subscribed only on first access, and later reads
				// return the same instance, so the handler is attached once.
				if(templateItem == null) {
					templateItem = new TemplatedItem();
					templateItem.PropertyChanged += templateItem_PropertyChanged;
				}
				return templateItem;
			}
		}
		/// <summary>
		/// Forwards e.PropertyName as received, so listeners of this template get the inner item's
		/// property name unchanged.
		/// </summary>
		void templateItem_PropertyChanged(object sender, PropertyChangedEventArgs e) {
			OnChanged(e.PropertyName);
		}
		[DXCategory("Properties")]
		public string Name { get; set; }
		/// <summary>
		/// Name is serialized only when it is non-null and non-empty. ResetName sets it to an empty
		/// string, which also makes ShouldSerializeName return false.
		/// </summary>
		bool ShouldSerializeName() {
			return !string.IsNullOrEmpty(Name);
		}
		void ResetName() {
			Name = string.Empty;
		}
		#region events
		public event PropertyChangedEventHandler PropertyChanged;
		void OnChanged(string propertyName) {
			if(PropertyChanged != null) {
				PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
			}
		}
		#endregion
		[DefaultValue(null)]
		[DXCategory("Data")]
		[TypeConverter(typeof(DevExpress.Utils.Editors.ObjectEditorTypeConverter))]
		[Editor(typeof(DevExpress.Utils.Editors.UIObjectEditor), (typeof(System.Drawing.Design.UITypeEditor)))]
		public object Tag { get; set; }
		public ItemTemplateBase() { }
		[Browsable(false)]
		public bool HasAutoHeightRow {
			get {
				// True when at least one row has AutoHeight set; an empty Rows collection gives
				// false.
				TableRowDefinition result = Rows.FirstOrDefault(r => r.AutoHeight);
				return result != null;
			}
		}
		/// <summary>
		/// Columns, rows and spans are copied before Elements, and Tag is not copied. A null src
		/// throws at the first line.
		/// </summary>
		public void Assign(ItemTemplateBase src) {
			Columns.Assign(src.Columns);
			Rows.Assign(src.Rows);
			Spans.Assign(src.Spans);
			Name = src.Name;
			Elements.Assign(src.Elements);
		}
		TileItem ITileItemProvider.GetTileItem(object obj) {
			// Returns the backing field, not TemplateCore, so the result is null until a layout or
			// element property has created the inner item. The obj argument is not used.
			return templateItem;
		}
	}
}
