// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileGroupCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraEditors
{
    public class TileGroupCollection : Collection<TileGroup>
    {
        public TileGroupCollection(ITileControl owner) { Owner = owner; }
        public ITileControl Owner { get; private set; }
        protected override void InsertItem(int index, TileGroup item) { item.Groups = this; base.InsertItem(index, item); Owner?.OnPropertiesChanged(); }
        protected override void RemoveItem(int index) { this[index].Groups = null; base.RemoveItem(index); Owner?.OnPropertiesChanged(); }
    }
}
