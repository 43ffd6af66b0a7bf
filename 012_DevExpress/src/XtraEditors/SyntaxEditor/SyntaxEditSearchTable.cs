/*
 * Maps line indexes to their match ranges and also numbers each key by order of addition, using
 * two mirrored maps. This lets callers step between matching lines by position and find a line's
 * position. Lookup and enumeration go to the inner dictionary, while Add, Remove, Clear and the
 * indexer keep all three maps in step.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.XtraEditors.SyntaxEditor {
	class SyntaxEditSearchTable : IDictionary<int, List<SearchRange>> {
		Dictionary<int, List<SearchRange>> core = new Dictionary<int, List<SearchRange>>();
		Dictionary<int, int> indexByKey = new Dictionary<int, int>();
		Dictionary<int, int> keyByIndex = new Dictionary<int, int>();
		/// <summary>
		/// Position given to the next added key.
		/// </summary>
		int index;

		#region IDictionary implementation
		public IEnumerator<KeyValuePair<int, List<SearchRange>>> GetEnumerator() {
			return core.GetEnumerator();
		}
		/// <summary>
		/// The inner dictionary is written first, so a duplicate key throws before the position
		/// maps change. Keys added as 3, 7 and 12 get positions 0, 1 and 2.
		/// </summary>
		public void Add(int key, List<SearchRange> value) {
			core.Add(key, value);
			indexByKey.Add(key, index);
			keyByIndex.Add(index, key);
			index++;
		}
		/// <summary>
		/// Throws for a key that was never added. The Try forms return false instead.
		/// </summary>
		public int GetIndexByKey(int key) {
			return indexByKey[key];
		}
		public int GetKeyByIndex(int index) {
			return keyByIndex[index];
		}
		public bool TryGetKeyByIndex(int index, out int key) {
			return keyByIndex.TryGetValue(index, out key);
		}
		public bool TryGetIndexByKey(int key, out int index) {
			return indexByKey.TryGetValue(key, out index);
		}
		/// <summary>
		/// Also resets the counter, so the next Add gets position 0.
		/// </summary>
		public void Clear() {
			core.Clear();
			indexByKey.Clear();
			keyByIndex.Clear();
			index = 0;
		}
		public bool Contains(KeyValuePair<int, List<SearchRange>> item) {
			return core.Contains(item);
		}
		public int Count => core.Count;
		public bool ContainsKey(int key) {
			return core.ContainsKey(key);
		}
		public bool Remove(int key) {
			if (indexByKey.TryGetValue(key, out int extIndex)) {
				keyByIndex.Remove(extIndex);
				indexByKey.Remove(key);
			}
			var ret = core.Remove(key);
			// The next index follows the highest index still held, so an Add after a Remove
			// never reuses an index held by another key.
			index = keyByIndex.Count == 0 ? 0 : keyByIndex.Keys.Max() + 1;
			return ret;
		}
		public bool TryGetValue(int key, out List<SearchRange> value) {
			return core.TryGetValue(key, out value);
		}
		public List<SearchRange> this[int key] {
			get {
				return core[key];
			}
			// The setter replaces the ranges of a known key; a new key gets a position index as in Add.
			set {
				if (core.ContainsKey(key))
					core[key] = value;
				else
					Add(key, value);
			}
		}
		public ICollection<int> Keys => core.Keys;
		public ICollection<List<SearchRange>> Values => core.Values;
		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
			return GetEnumerator();
		}
		void ICollection<KeyValuePair<int, List<SearchRange>>>.Add(KeyValuePair<int, List<SearchRange>> item) {
			Add(item.Key, item.Value);
		}
		bool ICollection<KeyValuePair<int, List<SearchRange>>>.IsReadOnly => ((ICollection<KeyValuePair<int, List<SearchRange>>>)core).IsReadOnly;
		/// <summary>
		/// Removes the entry from the core and from the index maps.
		/// </summary>
		bool ICollection<KeyValuePair<int, List<SearchRange>>>.Remove(KeyValuePair<int, List<SearchRange>> item) {
			if (!((ICollection<KeyValuePair<int, List<SearchRange>>>)core).Contains(item))
				return false;
			return Remove(item.Key);
		}
		void ICollection<KeyValuePair<int, List<SearchRange>>>.CopyTo(KeyValuePair<int, List<SearchRange>>[] array, int arrayIndex) {
			((ICollection<KeyValuePair<int, List<SearchRange>>>)core).CopyTo(array, arrayIndex);
		}
		#endregion
	}
}
