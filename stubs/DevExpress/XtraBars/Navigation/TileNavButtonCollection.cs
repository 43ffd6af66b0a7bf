// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TileNavButtonCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>The buttons of a TileNavPane; an added button is put on the pane at its alignment side.</summary>
    public class TileNavButtonCollection : Collection<NavButton>
    {
        readonly TileNavPane owner;
        internal TileNavButtonCollection(TileNavPane owner) { this.owner = owner; }
        protected override void InsertItem(int index, NavButton item)
        {
            base.InsertItem(index, item);
            item.Alignment = item.Alignment;
            owner.Controls.Add(item.Button);
        }
    }
}
