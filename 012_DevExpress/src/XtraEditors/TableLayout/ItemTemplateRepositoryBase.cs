/*
 * Holds item templates in an ordered list based on CollectionBase and reports edits through
 * CollectionChanged. CollectionBase's completion hooks turn each insert into an Add notification
 * and each removal into a Remove notification. A clear or an index set becomes a Refresh.
 * BeginUpdate and EndUpdate keep a nesting counter that mutes these notifications and sends one
 * Refresh when the outermost EndUpdate runs. Templates can be found by position or by Name, and
 * Assign rebuilds the list from copies made by the overridable CreateNewInstance.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.ComponentModel;
using DevExpress.XtraEditors.TableLayout;

namespace DevExpress.XtraEditors.TableLayout {
	[Editor("DevExpress.XtraEditors.Design.ItemTemplatesEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor))]
	[RefreshProperties(RefreshProperties.All)]
	[ListBindable(false)]
	public class ItemTemplateRepositoryBase : System.Collections.CollectionBase, IEnumerable<ItemTemplateBase> {
		/// <summary>
		/// A template the list already contains (by the list's equality check) is not added twice;
		/// Add returns the index it already has.
		/// </summary>
		public int Add(ItemTemplateBase template) {
			int result = List.IndexOf(template);
			if(result < 0) {
				result = List.Add(template);
			}
			return result;
		}
		/// <summary>
		/// Unlike Add, Insert and the index setter do not check for duplicates.
		/// </summary>
		public void Insert(int index, ItemTemplateBase template) {
			List.Insert(index, template);
		}
		/// <summary>
		/// Removing a template that is not in the list does nothing and raises no event.
		/// </summary>
		public void Remove(ItemTemplateBase template) {
			if(List.Contains(template))
				List.Remove(template);
		}
		public ItemTemplateBase this[int index] {
			get { return (ItemTemplateBase)List[index]; }
			set { List[index] = value; }
		}
		public ItemTemplateBase this[string name] {
			get {
				// Linear search that returns the first template whose Name matches by ordinal,
				// case-sensitive comparison. A null name matches a template whose Name is null,
				// and no match gives null.
				foreach(ItemTemplateBase current in List) {
					if(string.Equals(current.Name, name)) {
						return current;
					}
				}
				return null;
			}
		}
		public IEnumerator<ItemTemplateBase> GetEnumerator() {
			foreach(object obj in List) { yield return (ItemTemplateBase)obj; }
		}
		/// <summary>
		/// Nesting depth of BeginUpdate calls; while it is above zero, every notification helper
		/// returns early.
		/// </summary>
		int _lock;
		#region events
		public event System.ComponentModel.CollectionChangeEventHandler CollectionChanged;
		#endregion
		protected virtual ItemTemplateBase CreateNewInstance() {
			return new ItemTemplateBase();
		}
		/// <summary>
		/// Clears the list, then adds a fresh copy of each source template, so this repository
		/// never shares template objects with src. Outside BeginUpdate/EndUpdate this raises a
		/// Refresh for the clear and an Add for each copy.
		/// </summary>
		public void Assign(ItemTemplateRepositoryBase src) {
			Clear();
			foreach(var item in src) {
				ItemTemplateBase newItem = this.CreateNewInstance();
				newItem.Assign(item);
				this.Add(newItem);
			}
		}
		protected override void OnClearComplete() {
			base.OnClearComplete();
			OnCollectionChanged();
		}
		protected override void OnInsertComplete(int index, object value) {
			base.OnInsertComplete(index, value);
			OnElementAdded(value);
		}
		protected override void OnRemoveComplete(int index, object value) {
			base.OnRemoveComplete(index, value);
			OnElementRemoved(value);
		}
		protected override void OnSetComplete(int index, object oldValue, object newValue) {
			base.OnSetComplete(index, oldValue, newValue);
			OnCollectionChanged();
		}
		void OnCollectionChanged() {
			if(_lock > 0) return;
			this.RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
		}
		void OnElementAdded(object obj) {
			if(_lock > 0) return;
			this.RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Add, obj));
		}
		void OnElementRemoved(object obj) {
			if(_lock > 0) return;
			this.RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Remove, obj));
		}
		public void BeginUpdate() {
			_lock++;
		}
		/// <summary>
		/// Decrements first, then raises a single Refresh only when the count reaches zero.
		/// Example: two BeginUpdate calls followed by two EndUpdate calls take _lock through 2, 1,
		/// 0, and only the second EndUpdate notifies.
		/// </summary>
		public void EndUpdate() {
			if(--_lock == 0) {
				RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
			}
		}
		/// <summary>
		/// Virtual so derived repositories can intercept notifications; every path, EndUpdate
		/// included, raises the event through here.
		/// </summary>
		protected virtual void RaiseCollectionChanged(CollectionChangeEventArgs ea) {
			if(CollectionChanged != null)
				CollectionChanged(this, ea);
		}
	}
}
