// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarGroupCollection.
using System.Collections.Generic;

namespace DevExpress.XtraNavBar
{
    /// <summary>The groups of a NavBarControl; Add returns the group added. The bar shows what is added or removed.</summary>
    public class NavBarGroupCollection : List<NavBarGroup>
    {
        readonly NavBarControl bar;
        public NavBarGroupCollection() { }
        internal NavBarGroupCollection(NavBarControl bar) { this.bar = bar; }
        public new NavBarGroup Add(NavBarGroup group) { base.Add(group); group.NavBar = bar; bar?.Relayout(); return group; }
        public new void AddRange(IEnumerable<NavBarGroup> groups) { foreach (var g in groups) Add(g); }
        public new void Clear() { foreach (var g in this) { g.NavBar = null; bar?.Removed(g); } base.Clear(); bar?.Relayout(); }
        public new bool Remove(NavBarGroup group) { bool done = base.Remove(group); if (done) { group.NavBar = null; bar?.Removed(group); bar?.Relayout(); } return done; }
    }
}
