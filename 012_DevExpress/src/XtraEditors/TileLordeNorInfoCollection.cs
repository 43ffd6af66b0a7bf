/*
 * Keeps one control view info's group view infos in order. Over CollectionBase's list it provides
 * typed add, insert, remove, lookup and indexer members.
 */
using System.Collections;
using System.Collections.Generic;
namespace DevExpress.XtraEditors {
    /// <summary>
    /// The strongly typed enumerator lets groups be iterated as TileLordeNorInfo without casts.
    /// </summary>
    public class TileLordeNorInfoCollection: CollectionBase, IEnumerable<TileLordeNorInfo> {
        public TileControlViewInfo ViewInfo { get; private set; }
        public TileLordeNorInfoCollection(TileControlViewInfo controlViewInfo) {
            this.ViewInfo = controlViewInfo;
        }
        public int Add(TileLordeNorInfo group) { return List.Add(group); }
        public void Insert(int index, TileLordeNorInfo group) { List.Insert(index, group); }
        public void Remove(TileLordeNorInfo group) { List.Remove(group); }
        public int IndexOf(TileLordeNorInfo group) { return List.IndexOf(group); }
        public bool Contains(TileLordeNorInfo group) { return List.Contains(group); }
        public TileLordeNorInfo this[int index] {
            get { return (TileLordeNorInfo)List[index]; }
            set { List[index] = value; }
        }
        /// <summary>
        /// Each stored object is cast as it is returned, so an object of another type placed in the
        /// list throws an InvalidCastException during enumeration.
        /// </summary>
        IEnumerator<TileLordeNorInfo> IEnumerable<TileLordeNorInfo>.GetEnumerator() {
            foreach(object item in List) yield return (TileLordeNorInfo)item;
        }
    }
}
