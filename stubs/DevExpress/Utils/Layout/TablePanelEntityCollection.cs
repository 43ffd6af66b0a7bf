// Stand-in for the DevExpress library: DevExpress.Utils.Layout.TablePanelEntityCollection.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils.Layout
{
    public class TablePanelEntityCollection<T> : System.Collections.ObjectModel.Collection<T> where T : TablePanelEntity
    {
        readonly Action changed;
        internal TablePanelEntityCollection(Action changed) { this.changed = changed; }
        public void AddRange(T[] items) { foreach (T i in items) Items.Add(i); changed(); }
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); changed(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); changed(); }
        protected override void ClearItems() { base.ClearItems(); changed(); }
    }
}
