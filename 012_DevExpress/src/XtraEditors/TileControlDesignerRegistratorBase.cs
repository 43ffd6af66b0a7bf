/*
 * Keeps named registries of the types that a tile designer can offer. A class info pairs a display
 * name with a type and remembers the first collection that registered it. The collection mirrors
 * its list in a name hash through CollectionBase hooks, and the hash holds the first info
 * registered under each name. The abstract registrator creates five collections and fills them
 * from its constructor by calling the derived Register methods. Those overrides run before the
 * derived class's constructor body.
 */
using DevExpress.Utils;
using System;
using System.Collections;
using System.ComponentModel.Design;
namespace DevExpress.XtraEditors {
	public class TileControlClassInfo {
		Type _type;
		string _name;
		TileControlClassInfoCollection _collection;
		public TileControlClassInfo(string name, Type type) {
			_name = name;
			_type = type;
		}
		public string Name { get { return _name; } }
		public Type Type { get { return _type; } }
		public TileControlClassInfoCollection Collection {
			get { return _collection; }
			// Set-once: an assignment takes effect only while no collection is recorded.
			set {
				if(_collection == null)
					_collection = value;
			}
		}
		public override string ToString() { return Name; }
	}
	public class TileControlClassInfoCollection : System.Collections.CollectionBase {
		Hashtable nameHash;
		public TileControlClassInfoCollection() {
			nameHash = new Hashtable();
		}
		protected virtual Hashtable NameHash { get { return nameHash; } }
		public virtual TileControlClassInfo this[int index] {
			get { return this.List[index] as TileControlClassInfo; }
		}
		public virtual void Add(TileControlClassInfo itemInfo) { this.List.Add(itemInfo); }
		public virtual void Remove(TileControlClassInfo itemInfo) { this.List.Remove(itemInfo); }
		/// <summary>
		/// Checks the name hash, not the list contents.
		/// </summary>
		public virtual bool Contains(string name) { return NameHash[name] != null; }
		protected override void OnInsert(int index, object val) {
			TileControlClassInfo info = val as TileControlClassInfo;
			// Hash registration and ownership are skipped for values that are not class infos, for
			// infos already owned by a collection, and for names already in the hash.
			if(info == null || info.Collection != null || Contains(info.Name)) return;
			OnRealInsert(index, info);
			base.OnInsert(index, val);
		}
		protected virtual void OnRealInsert(int index, TileControlClassInfo classInfo) {
			NameHash[classInfo.Name] = classInfo;
			classInfo.Collection = this;
		}
		protected virtual void OnRealRemove(int index, TileControlClassInfo classInfo) {
			NameHash.Remove(classInfo.Name);
		}
		/// <summary>
		/// Removal drops the name from the hash. The info keeps its Collection reference, so
		/// another collection will skip registering it.
		/// </summary>
		protected override void OnRemoveComplete(int index, object val) {
			TileControlClassInfo info = val as TileControlClassInfo;
			if(info != null) OnRealRemove(index, info);
			base.OnRemoveComplete(index, val);
		}
		/// <summary>
		/// Empties only the hash; cleared infos keep their Collection reference.
		/// </summary>
		protected override void OnClearComplete() {
			NameHash.Clear();
		}
	}
	public abstract class TileControlDesignerRegistratorBase {
		TileControlClassInfoCollection groups;
		TileControlClassInfoCollection items;
		TileControlClassInfoCollection elements;
		TileControlClassInfoCollection customGroups;
		TileControlClassInfoCollection customItems;
		protected abstract void RegisterItems(TileControlClassInfoCollection collection);
		protected abstract void RegisterGroups(TileControlClassInfoCollection collection);
		protected abstract void RegisterElements(TileControlClassInfoCollection collection);
		protected abstract void RegisterCustomItems(TileControlClassInfoCollection collection);
		protected abstract void RegisterCustomGroups(TileControlClassInfoCollection collection);
		public TileControlDesignerRegistratorBase() {
			this.groups = new TileControlClassInfoCollection();
			this.items = new TileControlClassInfoCollection();
			this.elements = new TileControlClassInfoCollection();
			this.customGroups = new TileControlClassInfoCollection();
			this.customItems = new TileControlClassInfoCollection();
			// The fixed fill order is items, groups, elements, custom groups, then custom items.
			RegisterItems(items);
			RegisterGroups(groups);
			RegisterElements(elements);
			RegisterCustomGroups(customGroups);
			RegisterCustomItems(customItems);
		}
		public TileControlClassInfoCollection Groups { get { return groups; } }
		public TileControlClassInfoCollection Items { get { return items; } }
		public TileControlClassInfoCollection Elements { get { return elements; } }
		public TileControlClassInfoCollection CustomGroups { get { return customGroups; } }
		public TileControlClassInfoCollection CustomItems { get { return customItems; } }
	}
}
