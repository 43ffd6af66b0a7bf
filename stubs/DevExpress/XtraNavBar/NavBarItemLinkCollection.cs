// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarItemLinkCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraNavBar
{
    public class NavBarItemLinkCollection : Collection<NavBarItemLink>
    {
        readonly NavBarGroup group;
        public NavBarItemLinkCollection(NavBarGroup group) { this.group = group; }
        public NavBarItemLink Add(NavBarItem item) { var link = new NavBarItemLink(item); Add(link); return link; }
        public NavBarItemLink Insert(int index, NavBarItem item) { var link = new NavBarItemLink(item); Insert(index, link); return link; }
        public void AddRange(NavBarItemLink[] links) { foreach (var l in links) Add(l); }
        protected override void InsertItem(int index, NavBarItemLink item) { item.Group = group; base.InsertItem(index, item); group?.NavBar?.Invalidate(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); group?.NavBar?.Invalidate(); }
        protected override void ClearItems() { base.ClearItems(); group?.NavBar?.Invalidate(); }
    }
}
