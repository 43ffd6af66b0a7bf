/*
 * Keeps a typed list of StepProgressBarItem for one StepProgressBar on top of CollectionBase. The
 * completion hooks keep each item's owner link in step with membership and notify the owner after
 * every change. A BeginUpdate counter suppresses these notifications. EndUpdate sends a single one
 * when the counter returns to zero, while CancelUpdate lowers the counter silently. Dispose
 * releases the items from last to first.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.Linq;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.Base;
    using DevExpress.Utils.MVVM;

    [Editor("DevExpress.XtraEditors.Design.StepProgressBarItemCollectionEditor, DevExpress.XtraEditors.v24.1.Design, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor))]
    public class StepProgressBarItemCollecton : CollectionBase, IEnumerable<StepProgressBarItem> {
        readonly StepProgressBar owner;
        public StepProgressBarItemCollecton(StepProgressBar owner) {
            this.owner = owner;
        }
        /// <summary>
        /// Depth of nested BeginUpdate calls. Notifications are held while it is above zero.
        /// </summary>
        protected int LockUpdateCount { get; set; }
        public void BeginUpdate() {
            LockUpdateCount++;
        }
        /// <summary>
        /// Never goes below zero, and never notifies.
        /// </summary>
        public void CancelUpdate() {
            if(LockUpdateCount > 0) LockUpdateCount--;
        }
        /// <summary>
        /// With two BeginUpdate calls, the first EndUpdate leaves 1 and sends nothing. The second
        /// reaches 0 and notifies once. An EndUpdate at 0 also notifies.
        /// </summary>
        public void EndUpdate() {
            if(LockUpdateCount > 0) LockUpdateCount--;
            if(LockUpdateCount == 0) OnCollectionChanged();
        }
        protected bool IsLockUpdate { get { return LockUpdateCount > 0; } }
        protected virtual void OnCollectionChanged() {
            if(IsLockUpdate) return;
            Owner?.OnItemsCollectionChanged();
        }
        public StepProgressBar Owner { get { return owner; } }

        /// <summary>
        /// The item constructor puts the caption into ContentBlock2.
        /// </summary>
        public StepProgressBarItem Add(string caption) {
            StepProgressBarItem item = new StepProgressBarItem(caption);
            Add(item);
            return item;
        }
        public int Add(StepProgressBarItem item) {
            int result = List.Add(item);
            return result;
        }
        public void Insert(int index, StepProgressBarItem item) {
            List.Insert(index, item);
        }
        public void Remove(StepProgressBarItem item) {
            List.Remove(item);
        }
        public int IndexOf(StepProgressBarItem item) {
            return List.IndexOf(item);
        }
        public bool Contains(StepProgressBarItem item) {
            return List.Contains(item);
        }
        public StepProgressBarItem this[int index] {
            get { return (StepProgressBarItem)List[index]; }
            set { List[index] = value; }
        }
        /// <summary>
        /// The owner link is set before the state check, so SetSelectedIndexByItem sees an attached
        /// item. An item inserted as Active becomes the selected one.
        /// </summary>
        protected override void OnInsertComplete(int index, object value) {
            base.OnInsertComplete(index, value);
            StepProgressBarItem item = (StepProgressBarItem)value;

            item.SetControl(Owner);
            if(item.IsActive)
                Owner.SetSelectedIndexByItem(item);

            OnCollectionChanged();
        }
        /// <summary>
        /// Clears the removed item's owner link before notifying.
        /// </summary>
        protected override void OnRemoveComplete(int index, object value) {
            base.OnRemoveComplete(index, value);
            ((StepProgressBarItem)value).SetControl(null);
            OnCollectionChanged();
        }
        protected override void OnClearComplete() {
            base.OnClearComplete();
            OnCollectionChanged();
        }
        /// <summary>
        /// The replaced item is detached and the new one attached. Unlike insertion, this does not
        /// check whether the new item is Active.
        /// </summary>
        protected override void OnSetComplete(int index, object oldValue, object newValue) {
            base.OnSetComplete(index, oldValue, newValue);
            ((StepProgressBarItem)oldValue).SetControl(null);
            ((StepProgressBarItem)newValue).SetControl(Owner);
            OnCollectionChanged();
        }
        /// <summary>
        /// Enumerates InnerList directly and yields typed items.
        /// </summary>
        IEnumerator<StepProgressBarItem> IEnumerable<StepProgressBarItem>.GetEnumerator() {
            foreach(StepProgressBarItem item in InnerList) {
                yield return item;
            }
        }

        IEnumerator IEnumerable.GetEnumerator() {
            return InnerList.GetEnumerator();
        }

        /// <summary>
        /// The collection is serialized only when it holds items.
        /// </summary>
        protected internal bool ShouldSerialize(){
            return Count > 0;
        }

        /// <summary>
        /// Each item's Dispose removes it from its owner's Items, and so from this list, which ends
        /// the loop. The update lock mutes the notifications for each removal. CancelUpdate, unlike
        /// EndUpdate, sends none at the end.
        /// </summary>
        internal void Dispose() {
            BeginUpdate();
            try {
                while(Count != 0) {
                    this.Last().Dispose();
                }
            }
            finally {
                CancelUpdate();
            }
        }
    }
}
