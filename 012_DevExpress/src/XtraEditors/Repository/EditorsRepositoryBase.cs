/*
 * Holds a collection of repository items and turns changes inside it into the repository's own
 * events. EditorsRepositoryBase builds the collection around itself, clears it on disposal and
 * forwards collection, refresh and property notifications to CollectionChanged, RefreshRequired
 * and PropertiesChanged. PersistentRepository first keeps a component container in step with the
 * collection, adding newly added unsited items and removing dropped ones, and only then raises
 * CollectionChanged. InternalPersistentRepository skips both the container step and the event, and
 * sets the collection's AllowDisposeOnRemove to false.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using System.ComponentModel;
using DevExpress.Utils;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using DevExpress.XtraEditors.ToolboxIcons;
using DevExpress.Utils.Design;
using DevExpress.Data;

namespace DevExpress.XtraEditors.Repository {
	/// <summary>
	/// Carries the single repository item that a refresh or property-change notification refers to;
	/// the item is fixed at construction.
	/// </summary>
	public class RepositoryItemChangedEventArgs : EventArgs {
		readonly private RepositoryItem item;
		public RepositoryItemChangedEventArgs(RepositoryItem item) {
			this.item = item;
		}
		public RepositoryItem Item { get { return item; } }
	}

	[ToolboxItem(false)]
	public class EditorsRepositoryBase : ComponentBase, IEditorsRepository {
		readonly private RepositoryItemCollection items;
		public EditorsRepositoryBase() {
			this.items = new RepositoryItemCollection(this);
		}
		/// <summary>
		/// The collection is cleared only on explicit disposal, before the base component disposes;
		/// on the finalizer path (disposing false) the items are not touched.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if(disposing) Items.Clear();
			base.Dispose(disposing);
		}
		[DXCategory(CategoryName.Data)]
		[Description("Provides access to the collection of repository items stored by the repository.")]
		public virtual RepositoryItemCollection Items { get { return items; } }
		/// <summary>
		/// Each of these three handlers re-raises the notification with the repository, not the
		/// collection, as sender; with no subscribers nothing happens.
		/// </summary>
		protected internal virtual void OnItems_CollectionChanged(object sender, System.ComponentModel.CollectionChangeEventArgs e) {
			if(CollectionChanged != null)
				CollectionChanged(this, e);
		}
		protected internal virtual void OnItems_RefreshRequired(object sender, RepositoryItemChangedEventArgs e) {
			if(RefreshRequired != null) RefreshRequired(this, e);
		}
		protected internal virtual void OnItems_PropertiesChanged(object sender, RepositoryItemChangedEventArgs e) {
			if(PropertiesChanged != null)
				PropertiesChanged(this, e);
		}
		[DXCategory(CategoryName.PropertyChanged)]
		[Description("Fires when changing repository item properties residing within the repository.")]
		public event RepositoryItemChangedEventHandler PropertiesChanged;
		internal event RepositoryItemChangedEventHandler RefreshRequired;
		[DXCategory(CategoryName.PropertyChanged)]
		[Description("Fires immediately after the repository item collection has been changed.")]
		public event System.ComponentModel.CollectionChangeEventHandler CollectionChanged;
	}

	[Designer("DevExpress.XtraEditors.Design.PersistentRepositoryDesigner, DevExpress.XtraEditors.v" + AssemblyInfo.VersionShort + ".Design, Version=" + AssemblyInfo.Version + ", Culture=neutral, PublicKeyToken=" + AssemblyInfo.DXPublicKeyString, typeof(System.ComponentModel.Design.IDesigner)),
	DXToolboxItem(DXToolboxItemKind.Regular),
	Description("Stores repository items to be shared between container controls (e.g. GridControl, TreeList, VGridControl, RibbonControl, bars, etc)."),
	DevExpress.Utils.ToolboxTabName("DX.24.1: Components"),
	ToolboxBitmap(typeof(ToolboxIconsRootNS), "PersistentRepository.bmp")
	]
	public class PersistentRepository : EditorsRepositoryBase {
		/// <summary>
		/// Optional owner whose container is preferred over this repository's own Container.
		/// </summary>
		System.ComponentModel.Component parentComponent;
		public PersistentRepository(System.ComponentModel.Component parentComponent) {
			this.parentComponent = parentComponent;
		}
		public PersistentRepository() { }
		public PersistentRepository(System.ComponentModel.IContainer container) : this() {
			container.Add(this);
		}
		/// <summary>
		/// Resolves where items get added: the parent component's Container when a parent is set
		/// (even if that Container is null), otherwise the repository's own Container.
		/// </summary>
		protected virtual System.ComponentModel.IContainer ComponentContainer {
			get {
				if(parentComponent != null) return parentComponent.Container;
				return Container;
			}
		}
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public void SetParentComponent(System.ComponentModel.Component parentComponent) {
			this.parentComponent = parentComponent;
		}
		protected internal override void OnItems_CollectionChanged(object sender, System.ComponentModel.CollectionChangeEventArgs e) {
			RepositoryItem item = e.Element as RepositoryItem;
			if(ComponentContainer != null) {
				switch(e.Action) {
					case CollectionChangeAction.Add:
						// Items that already have a Site stay in their current container and are
						// not added a second time.
						if(item != null && item.Site == null) {
							ComponentContainer.Add(item);
							AddReference(item);
						}
						break;
					case CollectionChangeAction.Remove:
						ComponentContainer.Remove(item);
						break;
				}
			}
			// CollectionChanged is raised after the container update, so subscribers see the
			// container already in step; when no container resolves, the update is skipped but the
			// event still fires.
			base.OnItems_CollectionChanged(sender, e);
		}
		void AddReference(RepositoryItem item) {
		}
		/// <summary>
		/// Overridden only to attach designer attributes; Content visibility makes the designer
		/// serialize the items themselves rather than the collection reference.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[DXCategory(CategoryName.Data)]
		[Description("Provides access to the collection of repository items stored in the repository.")]
		[Editor("DevExpress.XtraEditors.Design.RepositoryItemsEditor, " + AssemblyInfo.SRAssemblyEditorsDesign, typeof(System.Drawing.Design.UITypeEditor))]
		[DevExpress.Utils.Design.InheritableCollection]
		public override RepositoryItemCollection Items { get { return base.Items; } }
	}

	[ToolboxItem(false), EditorBrowsable(EditorBrowsableState.Never)]
	public class InternalPersistentRepository : PersistentRepository {
		public InternalPersistentRepository() {
			// With AllowDisposeOnRemove off, the collection is told not to dispose items removed
			// from this repository.
			Items.AllowDisposeOnRemove = false;
		}
		/// <summary>
		/// Empty override: no container add or remove happens and CollectionChanged is never raised
		/// here, though PropertiesChanged and RefreshRequired still pass through.
		/// </summary>
		protected internal override void OnItems_CollectionChanged(object sender, CollectionChangeEventArgs e) {
		}
	}
}
