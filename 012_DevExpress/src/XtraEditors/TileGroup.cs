using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Design;
using DevExpress.Utils.Design;
using DevExpress.Utils;
using DevExpress.Utils.Serializing;
#if !DX_STANDIN
using DevExpress.Utils.Editors;
#endif
namespace DevExpress.XtraEditors {
#if !DX_STANDIN
	[ToolboxItem(false),
	DesignTimeVisible(false),
	SmartTagSupport(typeof(TileGroupDesignTimeBoundsProvider), SmartTagSupportAttribute.SmartTagCreationMode.ExtendedSmartTagBounds),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "AddGroup", "Add Group", SmartTagActionType.RefreshAfterExecute),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "RemoveGroup", "Remove Group", SmartTagActionType.CloseAfterExecute),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "AddMediumItem", "Add Medium Item", SmartTagActionType.RefreshAfterExecute),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "AddSmallItem", "Add Small Item", SmartTagActionType.RefreshAfterExecute),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "AddWideItem", "Add Wide Item", SmartTagActionType.RefreshAfterExecute),
	SmartTagAction(typeof(TileGroupDesignTimeActionsProvider), "AddLargeItem", "Add Large Item", SmartTagActionType.RefreshAfterExecute),
	Designer("DevExpress.XtraBars.Design.TileGroupDesigner, DevExpress.XtraBars.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", "System.ComponentModel.Design.IDesigner, System.ComponentModel.TypeConverter")]
#endif
	public class TileGroup : Component {
		protected internal TileGroupCollection Groups { get; set; }
		List<TileItem> origItems;
		/// <summary>
		/// Holds the tiles read back during deserialization until XtraFindItemsItem moves them into
		/// Items.
		/// </summary>
		internal List<TileItem> OriginItems {
			get {
				return origItems;
			}
			set {
				origItems = value;
			}
		}
#if !DX_STANDIN
		TileLordeNorInfo groupInfo = null;
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TileLordeNorInfo GroupInfo {
			get {
				return groupInfo;
			}
			set {
				groupInfo = value;
			}
		}
#endif
		TileItemCollection items;
#if !DX_STANDIN
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), XtraSerializableProperty(XtraSerializationVisibility.Collection, false, true, false)]
#endif
		public TileItemCollection Items {
			get {
				// Items is created on first access through the overridable CreateItems.
				if(items == null) {
					items = CreateItems();
				}
				return items;
			}
		}
#if !DX_STANDIN
		[DefaultValue(null), DXCategory(CategoryName.Data), SmartTagProperty("Tag", "", 0), Editor(typeof(UIObjectEditor), typeof(UITypeEditor)), TypeConverter(typeof(ObjectEditorTypeConverter)), Description("Gets or sets the data associated with a TileGroup object.")]
#endif
		public object Tag { get; set; }
#if !DX_STANDIN
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
#endif
		public override ISite Site {
			get {
				return base.Site;
			}
			set {
				if(base.Site != value) {
					base.Site = value;
					// Copies a name given before siting to the new site at run time; a rejected
					// name is ignored and the site keeps its own.
					if(value != null && !string.IsNullOrEmpty(name) && !DesignMode) {
						try {
							Site.Name = name;
						}
						catch {
						}
					}
				}
			}
		}
		string name = string.Empty;
#if !DX_STANDIN
		[Browsable(false), XtraSerializableProperty]
#endif
		public virtual string Name {
			get {
				string name = GetNameCore();
				if(!string.IsNullOrEmpty(name))
					return name;
				return string.Empty;
			}
			set {
				if(Site != null) {
					Site.Name = value;
					// Reads the name back because the site may adjust it.
					name = Site.Name;
				} else name = value;
			}
		}
		string GetNameCore() {
			if(Site == null) return name;
			return Site.Name;
		}
		protected virtual TileItemCollection CreateItems() {
			return new TileItemCollection(this);
		}
#if !DX_STANDIN
		[Browsable(false)]
#endif
		public ITileControl Control {
			get {
				if(Groups != null)
					return Groups.Owner;
				return null;
			}
		}
#if !DX_STANDIN
		protected internal virtual TileLordeNorInfo CreateViewInfo() { return new TileLordeNorInfo(this); }
		internal TileItem XtraFindItemsItem(XtraItemEventArgs e) {
			// Matches the serialized "Id" against OriginItems; the id must parse as an integer or
			// int.Parse throws, and OriginItems must be set or the loop throws.
			int itemId = int.Parse(e.Item.ChildProperties["Id"].Value.ToString());
			foreach(TileItem item in OriginItems) {
				if(item.Id == itemId) {
					// The found tile is added to this group and recorded on the owning
					// TileControl's list of deserialized tiles.
					Items.Add(item);
					AddToDeserializedItems(item);
					return item;
				}
			}
			return null;
		}
		void AddToDeserializedItems(TileItem item) {
			if(Groups == null || !(Groups.Owner is TileControl)) return;
			((TileControl)Groups.Owner).DeserializedItems.Add(item);
		}
#endif
		protected override void Dispose(bool disposing) {
			if(disposing) {
				// Copies the tiles first because Items is cleared before each tile is disposed.
				var items = new List<TileItem>();
				foreach(var item in Items) {
					items.Add(item);
				}
				Items.Clear();
				foreach(var item in items) {
					item.Dispose();
				}
				Items.Dispose();
				if(OriginItems != null) {
					OriginItems.Clear();
				}
				OriginItems = null;
			}
			base.Dispose(disposing);
		}
		string text = String.Empty;
#if !DX_STANDIN
		[DXCategory(CategoryName.Appearance), DefaultValue(""), SmartTagProperty("Text", "Appearance", 0, SmartTagActionType.RefreshAfterExecute), XtraSerializableProperty, Localizable(true), Description("Gets or sets the current TileGroup‘s caption.")]
#endif
		public string Text {
			get { return text; }
			set {
				// An unchanged value does not trigger a control refresh.
				if(Text == value) return;
				this.text = value;
				if(Control != null)
					Control.OnPropertiesChanged();
			}
		}
		bool visible = true;
#if !DX_STANDIN
		[DXCategory(CategoryName.Appearance), DefaultValue(true), SmartTagProperty("Visible", "Appearance", 10), XtraSerializableProperty, Description("Gets or sets whether the current TileGroup is visible.")]
#endif
		public bool Visible {
			get { return visible; }
			set {
				if(Visible == value) return;
				this.visible = value;
				// The view info is told first, then the control relayouts.
				OnVisibilityChanged();
				if(Control != null)
					Control.OnPropertiesChanged();
			}
		}
		void OnVisibilityChanged() {
#if !DX_STANDIN
			if(GroupInfo == null) return;
			GroupInfo.OnVisibilityChanged();
#endif
		}
		#region Search
		/// <summary>
		/// Returns the first match in Items order, or null when none matches.
		/// </summary>
		public TileItem GetTileItemByText(string str) {
			foreach(TileItem item in Items) {
				if(item.Text == str) return item;
			}
			return null;
		}
		public TileItem GetTileItemByName(string str) {
			foreach(TileItem item in Items) {
				if(item.Name == str) return item;
			}
			return null;
		}
		#endregion
	}
}
