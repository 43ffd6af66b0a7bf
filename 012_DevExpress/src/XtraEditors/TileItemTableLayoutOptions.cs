/*
 * Holds a tile's table layout as row, column and span definitions, and reports any change through
 * PropertyChanged. The constructor creates the three collections and subscribes to their
 * CollectionChanged events. Each handler hooks the change event of an added definition and unhooks
 * it from a removed one, then raises PropertyChanged named after that collection. A change inside
 * a single definition is forwarded with that definition as the sender and its own property name.
 * Cloning builds a fresh instance and copies the contents through Assign, which hands each
 * collection to its own Assign.
 */
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using System;
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors.TableLayout;
namespace DevExpress.XtraEditors {
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class TileItemTableLayoutOptions : ICloneable, INotifyPropertyChanged { 
		[Browsable(false)]
		public event PropertyChangedEventHandler PropertyChanged;
		public TileItemTableLayoutOptions() {
			Rows = new TableRowDefinitionCollection();
			Columns = new TableColumnDefinitionCollection();
			Spans = new TableSpanCollection();
			Rows.CollectionChanged += Rows_CollectionChanged;
			Columns.CollectionChanged += Columns_CollectionChanged;
			Spans.CollectionChanged += Spans_CollectionChanged;
		}
		/// <summary>
		/// Does nothing when there are no subscribers.
		/// </summary>
		void OnChanged(object sender, string propertyName) {
			if(PropertyChanged != null) {
				PropertyChanged(sender, new PropertyChangedEventArgs(propertyName));
			}
		}
		void Spans_CollectionChanged(object sender, CollectionChangeEventArgs e) {
			// The element is expected to be a TableSpan. It is hooked on Add and unhooked on
			// Remove, so a removed span stops raising notifications. Any other action only raises
			// the "Spans" notification.
			if(e.Action == CollectionChangeAction.Add) {
				var span = e.Element as TableSpan;
				span.PropertyChanged += TableDefinitionChanged;
			}
			if(e.Action == CollectionChangeAction.Remove) {
				var span = e.Element as TableSpan;
				span.PropertyChanged -= TableDefinitionChanged;
			}
			OnChanged(this, "Spans");
		}
		void Columns_CollectionChanged(object sender, CollectionChangeEventArgs e) {
			// Columns are tracked through LengthChanged, following the same Add and Remove pattern
			// as spans.
			if(e.Action == CollectionChangeAction.Add) {
				var col = e.Element as TableColumnDefinition;
				col.LengthChanged += TableDefinitionChanged;
			}
			if(e.Action == CollectionChangeAction.Remove) {
				var col = e.Element as TableColumnDefinition;
				col.LengthChanged -= TableDefinitionChanged;
			}
			OnChanged(this, "Columns");
		}
		void Rows_CollectionChanged(object sender, CollectionChangeEventArgs e) {
			if(e.Action == CollectionChangeAction.Add) {
				var row = e.Element as TableRowDefinition;
				row.LengthChanged += TableDefinitionChanged;
			}
			if(e.Action == CollectionChangeAction.Remove) {
				var row = e.Element as TableRowDefinition;
				row.LengthChanged -= TableDefinitionChanged;
			}
			OnChanged(this, "Rows");
		}
		/// <summary>
		/// Expects PropertyChangedEventArgs. Subscribers receive the changed definition as the
		/// sender, not this options object.
		/// </summary>
		void TableDefinitionChanged(object sender, EventArgs e) {
			OnChanged(sender, (e as PropertyChangedEventArgs).PropertyName);
		}
		[ListBindable(false), TypeConverter(typeof(UniversalCollectionTypeConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Collection, true, true, true, XtraSerializationFlags.DefaultValue), Category("Layout"), Editor("DevExpress.Utils.Design.DXCollectionEditorBase, DevExpress.XtraEditors.v24.1", typeof(UITypeEditor))]
		public TableRowDefinitionCollection Rows { get; private set; }
		[ListBindable(false), TypeConverter(typeof(UniversalCollectionTypeConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Collection, true, true, true, XtraSerializationFlags.DefaultValue), Category("Layout"), Editor("DevExpress.Utils.Design.DXCollectionEditorBase, DevExpress.XtraEditors.v24.1", typeof(UITypeEditor))]
		public TableColumnDefinitionCollection Columns { get; private set; }
		[ListBindable(false), TypeConverter(typeof(UniversalCollectionTypeConverter)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Collection, true, true, true, XtraSerializationFlags.DefaultValue), Category("Layout"), Editor("DevExpress.Utils.Design.DXCollectionEditorBase, DevExpress.XtraEditors.v24.1", typeof(UITypeEditor))]
		public TableSpanCollection Spans { get; private set; }
		object ICloneable.Clone() {
			return CloneCore();
		}
		/// <summary>
		/// The clone has its own collections and subscriptions; PropertyChanged subscribers are not
		/// copied.
		/// </summary>
		TileItemTableLayoutOptions CloneCore() {
			var ret = new TileItemTableLayoutOptions();
			ret.Assign(this);
			return ret;
		}
		public void Assign(TileItemTableLayoutOptions src) {
			// A null source leaves the current definitions unchanged.
			if(src == null) return;
			Rows.Assign(src.Rows);
			Columns.Assign(src.Columns);
			Spans.Assign(src.Spans);
		}
		public void Combine(TileItemTableLayoutOptions options) {
		}
		public bool ShouldSerialize() {
			// True as soon as any collection is non-empty; for example, one row and no columns
			// gives true.
			return Rows.Count > 0 || Columns.Count > 0 || Spans.Count > 0;
		}
		/// <summary>
		/// Clears all three collections.
		/// </summary>
		public void Reset() {
			Rows.Clear();
			Columns.Clear();
			Spans.Clear();
		}
		public override string ToString() {
			return OptionsHelper.GetObjectText(this);
		}
	}
}
