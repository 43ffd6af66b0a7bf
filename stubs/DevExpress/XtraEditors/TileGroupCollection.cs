// Stand-in for the DevExpress library: DevExpress.XtraEditors.TileGroupCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraEditors
{
    public class TileGroupCollection : Collection<TileGroup>
    {
        public TileGroupCollection(ITileControl owner) { Owner = owner; }
        public ITileControl Owner { get; }
        protected override void InsertItem(int index, TileGroup item) { base.InsertItem(index, item); item.Groups = this; Owner?.OnPropertiesChanged(); }
        protected override void RemoveItem(int index) { this[index].Groups = null; base.RemoveItem(index); Owner?.OnPropertiesChanged(); }
    }
}
