// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileItemCollection.
using System;
using System.Collections.ObjectModel;

namespace DevExpress.XtraEditors
{
    public class TileItemCollection : Collection<TileItem>, IDisposable
    {
        public TileItemCollection(TileGroup owner) { Owner = owner; }
        public TileGroup Owner { get; }
        protected override void InsertItem(int index, TileItem item) { base.InsertItem(index, item); item.Group = Owner; Owner?.Control?.OnPropertiesChanged(); }
        protected override void RemoveItem(int index) { this[index].Group = null; base.RemoveItem(index); Owner?.Control?.OnPropertiesChanged(); }
        public void Dispose() { }
    }
}
