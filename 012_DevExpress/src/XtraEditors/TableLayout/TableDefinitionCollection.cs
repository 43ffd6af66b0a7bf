/*
 * Keeps typed table definitions in a CollectionBase and reports changes through CollectionChanged.
 * Inserts raise Add, removals raise Remove, and Clear or indexer sets raise Refresh. BeginUpdate
 * and EndUpdate nest through a counter that mutes all of these events and raises one Refresh when
 * the outer EndUpdate returns it to zero.
 */
namespace DevExpress.XtraEditors.TableLayout {
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;

    public class TableDefinitionCollection<T> : CollectionBase, IEnumerable<T> where T : System.ICloneable {
        public event CollectionChangeEventHandler CollectionChanged;

        public int Add(T obj) {
            return List.Add(obj);
        }
        public void Insert(int index, T obj) {
            List.Insert(index, obj);
        }
        public void Remove(T obj) {
            List.Remove(obj);
        }

        public T this[int index]
        {
            get { return (T)List[index]; }
            set { List[index] = value; }
        }

        public int IndexOf(T obj) {
            return List.IndexOf(obj);
        }

        /// <summary>
        /// Hides the untyped CollectionBase enumerator so foreach over this type yields T; a stored
        /// item that is not a T throws on the cast.
        /// </summary>
        public new IEnumerator<T> GetEnumerator() {
            foreach(object el in this.List)
                yield return (T)el;
        }
        #region Events
        protected override void OnClearComplete() {
            base.OnClearComplete();
            OnCollectionChanged();
        }
        protected override void OnInsertComplete(int index, object value) {
            base.OnInsertComplete(index, value);
            OnElementAdded((T)value);
        }
        protected override void OnRemoveComplete(int index, object value) {
            base.OnRemoveComplete(index, value);
            OnElementRemoved((T)value);
        }
        protected override void OnSetComplete(int index, object oldValue, object newValue) {
            base.OnSetComplete(index, oldValue, newValue);
            // Replacing an item through the indexer raises Refresh rather than a Remove and Add
            // pair.
            OnCollectionChanged();
        }
        void OnCollectionChanged() {
            if(_lock > 0)
                return;
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
        }
        void OnElementAdded(T obj) {
            if(_lock > 0) return;
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Add, obj));
        }
        void OnElementRemoved(T obj) {
            if(_lock > 0) return;
            RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Remove, obj));
        }
        #endregion
        int _lock;
        public void BeginUpdate() {
            _lock++;
        }
        /// <summary>
        /// Nesting example: after two BeginUpdate calls, the first EndUpdate leaves the counter at
        /// 1 and raises nothing, and the second brings it to 0 and raises Refresh.
        /// </summary>
        public void EndUpdate() {
            if((--_lock) == 0)
                RaiseCollectionChanged(new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));
        }
        /// <summary>
        /// Lowers the counter without raising Refresh, leaving the muted changes unreported.
        /// </summary>
        public void CancelUpdate() {
            _lock--;
        }
        protected virtual void RaiseCollectionChanged(CollectionChangeEventArgs ea) {
            if(CollectionChanged != null)
                CollectionChanged(this, ea);
        }

        /// <summary>
        /// Replaces the contents with clones of the source items, so later edits to either
        /// collection do not affect the other; wrap the call in BeginUpdate and EndUpdate to get
        /// one Refresh instead of one Add per item.
        /// </summary>
        public void Assign(TableDefinitionCollection<T> src) {
            this.Clear();
            foreach(T column in src) {
                this.Add((T)column.Clone());
            }
        }
    }
}
