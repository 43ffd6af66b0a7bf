/*
 * Searches a menu tree depth-first by item Tag. An optional predicate replaces Equals, and Hide
 * and Remove act on every match that FindAll returns.
 */
using System;
using System.Collections.Generic;

namespace DevExpress.Utils.Menu {
	public static class DXPopupMenuHelper {
		/// <summary>
		/// Returns the first match in pre-order: an item is tested before its own children. When
		/// tagsEqual is given, the tag argument is ignored.
		/// </summary>
		public static DXMenuItem Find<T>(DXSubMenuItem menu, T tag, Func<object, bool> tagsEqual = null) {
			if(menu == null) return null;
			foreach(DXMenuItem item in menu.Items) {
				bool found = tagsEqual != null ? tagsEqual(item.Tag) : Equals(item.Tag, tag);
				if(found) return item;
				DXSubMenuItem subMenu = item as DXSubMenuItem;
				if(subMenu != null) {
					DXMenuItem subItem = Find<T>(subMenu, tag, tagsEqual);
					if(subItem != null) return subItem;
				}
			}
			return null;
		}
		/// <summary>
		/// A matching submenu is added without descending into it, so matches nested under it are
		/// not returned. A null menu gives null, not an empty list.
		/// </summary>
		public static List<DXMenuItem> FindAll<T>(DXSubMenuItem menu, T tag, Func<object, bool> tagsEqual = null) {
			if(menu == null) return null;
			List<DXMenuItem> list = new List<DXMenuItem>();
			foreach(DXMenuItem item in menu.Items) {
				bool found = tagsEqual != null ? tagsEqual(item.Tag) : Equals(item.Tag, tag);
				if(found) {
					list.Add(item);
				} else {
					DXSubMenuItem subMenu = item as DXSubMenuItem;
					if(subMenu != null) list.AddRange(FindAll(subMenu, tag, tagsEqual));
				}
			}
			return list;
		}

		/// <summary>
		/// Matches stay in their collections and are only made invisible; the result is true when
		/// at least one was found.
		/// </summary>
		public static bool Hide<T>(DXSubMenuItem menu, T tag, Func<object, bool> tagsEqual = null) {
			var items = FindAll(menu, tag, tagsEqual);
			if(items != null && items.Count > 0) {
				foreach(DXMenuItem item in items)
					item.Visible = false;
				return true;
			}
			return false;
		}
		
		/// <summary>
		/// Matches are gathered first, so no collection is modified while it is enumerated. Each
		/// item is removed from its own parent collection, which may be a nested one.
		/// </summary>
		public static bool Remove<T>(DXSubMenuItem menu, T tag, Func<object, bool> tagsEqual = null) {
			var items = FindAll(menu, tag, tagsEqual);
			if(items != null && items.Count > 0) {
				foreach(DXMenuItem item in items)
					item.Collection.Remove(item);
				return true;
			}
			return false;
		}
	}
}
